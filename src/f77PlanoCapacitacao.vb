' Maintains training plans identified by company, plan code, version and revision. A tree lists
' every stored plan and its versions. Clicking a version node puts its keys into the text boxes
' and the shared T_TRN fields. sMostraDados then reads the record and switches the controls
' between the open and closed states. Toolbar clicks are routed by button key to include, save,
' delete, cancel, print and exit. Closing and reopening change the status and log a history row.
' Creating a new version raises the revision, saves it through the toolbar's save branch, and
' copies the detail and value rows onto the new key. lfLoading, lfModoEdicao, lfNovaVersao and
' lfErroSalva carry state between these handlers.
Imports System.Windows.Forms
Imports VBLibrary

Partial Friend Class f77PlanoCapacitacao
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Single plan object shared by display, save, delete, status and budget changes and the tree
    ''' loader, so every caller sets its key properties again before using it.
    ''' </summary>
    Dim oPlnCap As New oPlanoCapacit
    ''' <summary>
    ''' Detail rows of a plan; used only when copying a closed version's rows into the new revision.
    ''' </summary>
    Dim oPlnDet As New o76PlanoCapDetalhe
    ''' <summary>
    ''' Value rows of a plan; copied to the new revision together with the detail rows.
    ''' </summary>
    Dim oVlrCap As New oPlnCapValores
    ''' <summary>
    ''' History log writer; each close, reopen and first inclusion adds one row stamped with the
    ''' current date and time.
    ''' </summary>
    Dim oPlnCapHist As New oPlnCapacHistorico
    ''' <summary>
    ''' True while code fills or clears controls, so the Change handlers do not enable Save and
    ''' Cancel for programmatic edits.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' Passed unchanged to oPlnCap.Salva. INCLUI and the new-version path set it to 1, a
    ''' version-node click sets 2, and Cancel or a root/plan-node click sets 0.
    ''' </summary>
    Dim lfModoEdicao As Short       '0=sem edição;1=novo item;2=edição;3=exclusão
    ''' <summary>
    ''' True only around the programmatic Salva click in cmdProcStatus_Click, so the SALVA branch
    ''' keeps the screen and tree as they are while the copy still needs the text boxes.
    ''' </summary>
    Dim lfNovaVersao As Boolean
    ''' <summary>
    ''' Filled in Form_Load and handed to CR_f76ChecaUsrPriv before each protected action.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""     'indicador de quais privilégios o Usuário logado tem para esta tela

    ''' <summary>
    ''' Set True on entry to SALVA and cleared only when Salva returns 0, so a privilege refusal, a
    ''' failed validation or an error leaves it True and stops the new-version copy.
    ''' </summary>
    Dim lfErroSalva As Boolean

    ''' <summary>
    ''' Runs the base constructor, then InitializeComponents, which wraps the designer setup in the
    ''' ObjectIsInitializing flag.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Needs the include privilege. Copies the on-screen plan into the shared T_TRN.T_PlnCap record
    ''' with ModoAtualizacao 0, then opens the update form modally.
    ''' </summary>
    Private Sub cmdAtualiza_Click() Handles cmdAtualiza.Click
        'Carrega Form de Atualização
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then
            With T_TRN.T_PlnCap
                .CodPlano = txCodPlano.Text
                .DenomPlano = txDenom.Text
                .VERSAO = txVersao.Text
                .Revisão = txRevisao.Text
                .DataInicio = txeDtInicio.FormattedText
                .DataFinal = txeDtFim.FormattedText
                .ModoAtualizacao = 0
            End With
            f77PlanoCapAtualiza.Show(1)
        End If

    End Sub
    ''' <summary>
    ''' Passes the approved budget and start date through T_TRN and opens the detail form modally.
    ''' Afterwards it stores the budget left in T_TRN.T_pcpOrcamento on the plan, but only for an
    ''' open plan with a nonzero budget.
    ''' </summary>
    Private Sub cmdDetalhe_Click() Handles cmdDetalhe.Click

        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        T_TRN.T_pcpOrcamento = CDbl(txOrcamAprov.Text)
        T_TRN.T_pcpDtInicio = txeDtInicio.Text
        f77PlanoCapDetalhe.Show(1)
        ' This runs after the modal form closes, so it sees T_pcpOrcamento as that form left it.
        ' The AlteraOrcamento result is ignored, and the box is refreshed from T_TRN either way.
        If lblStatus.Caption = "ABERTO" And T_TRN.T_pcpOrcamento <> 0 Then
            MousePointer = VBRUN.MousePointerConstants.vbHourglass
            With oPlnCap
                .CodEmpresa = P_EmpCurso
                .CodPlanoCapacitacao = txCodPlano.Text
                .Versao = txVersao.Text
                .Revisao = txRevisao.Text
                If .AlteraOrcamento(T_TRN.T_pcpOrcamento) Then
                End If
            End With
            txOrcamAprov.Text = VB6Methods.Format6(T_TRN.T_pcpOrcamento, "#,##0.00", 0, 0)
            MousePointer = VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub
    ''' <summary>
    ''' Mode 0 is placed in T_TRN before the history form opens modally.
    ''' </summary>
    Private Sub cmdHistorico_Click() Handles cmdHistorico.Click
        'Carrega Form de Detalhamento de Histórico
        T_TRN.T_pcpModoHist = 0
        fPlanoCapHistorico.Show(1, Nothing)
    End Sub
    ''' <summary>
    ''' Returns the form to its unselected state. All fields are emptied and every action button and
    ''' the edit frame are disabled. lfLoading is held True so that clearing the dates and name does
    ''' not enable Save and Cancel.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = True
        txCodPlano.Text = ""
        txVersao.Text = ""
        txRevisao.Text = ""
        txDenom.Text = ""
        txeDtInicio.Text = ""
        txeDtFim.Text = ""
        txOrcamAprov.Text = ""
        lblStatus.Caption = ""

        cmdProcStatus.Enabled = False
        cmdReabrePlano.Enabled = False
        cmdProcStatus.Caption = "Status"
        ' Applies a toolbar state string different from the one Form_Load and the tree click use.
        CRTBAR1.CR_SetBarra("1022202")
        cmdDetalhe.Enabled = False
        cmdHistorico.Enabled = False
        cmdSuplemento.Enabled = False
        cmdTransfer.Enabled = False
        cmdAtualiza.Enabled = False

        frEdicao.Enabled = False
        frEdicao.Caption = "<<não selecionado>>"
        lfLoading = False
    End Sub
    ''' <summary>
    ''' The button has two roles, chosen by its caption, which sMostraDados sets. "Fecha Plano" on
    ''' an open plan closes it. "Nova Versão" on a closed plan creates the next revision and copies
    ''' its rows. A negative confirmation exits before anything changes.
    ''' </summary>
    Private Sub cmdProcStatus_Click() Handles cmdProcStatus.Click
        Dim lsVersaoAtual As Short
        Dim lsRevisaoAtual As Short
        Dim liRegTotal As Integer
        Dim liRegAtual As Integer
        Dim sngPctRegistro As Single
        Dim siProgressoAtual As Short
        Dim lsCodNovo As String
        Dim lsVersaoNova As String
        Dim lsRevisaoNova As String

        On Error GoTo ErrorHandler
        If oErr.CR_Msg(MsgBoxMsgNumber:=12, MsgBoxStyle:=36, sTitlePadrao:="Confirmação") <> vbYes Then Exit Sub
        ' For an open plan the label reads ABERTO, so AlteraStatus receives 1 and the plan is
        ' closed. For a label of FECHADO it would receive 0.
        If cmdProcStatus.Caption <> "Nova Versão" Then
            'processa fechamento do Plano atual
            MousePointer = VBRUN.MousePointerConstants.vbHourglass
            With oPlnCap
                .CodEmpresa = P_EmpCurso
                .CodPlanoCapacitacao = txCodPlano.Text
                .Versao = txVersao.Text
                .Revisao = txRevisao.Text
                'muda em PlnCap
                If .AlteraStatus(If(lblStatus.Caption = "FECHADO", 0, 1)) Then
                End If
            End With
            'loga no Histórico (uma versão SAVE será feita logo abaixo)
            With oPlnCapHist
                .CodEmpresa = P_EmpCurso
                .CodPlanoCapacitacao = txCodPlano.Text
                .Versao = txVersao.Text
                .Revisao = txRevisao.Text
                ' Format6 follows VB6 format rules, where mm after dd means month. The .NET Format
                ' calls in cmdReabrePlano_Click need MM and HH to produce the same text.
                .DataAlteracao = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                .HoraAlteracao = VB6Methods.Format6(TimeOfDay, "hh:mm:ss", 0, 0)
                .Historico = "*** Fechamento da Versão " & txVersao.Text & "." & txRevisao.Text
                ' The BuscaChave result is ignored. Salva(1), the same code this form uses for new
                ' items, runs either way.
                If .BuscaChave() Then
                    'grava o registro lido
                End If
                .Salva(1)
            End With
            ' Adds an audit entry naming the plan and the closed version.revision, then the screen
            ' is reloaded so the new status shows.
            oAudit.CR_Registra("Plano de Capac./Plano:" & txCodPlano.Text & "/Fechamento da Versão " & txVersao.Text & "." & txRevisao.Text)
            'rele o Plano após o processamento
            sMostraDados()
        Else
            ' History, detail, delete and print are disabled while the unsaved new revision is on
            ' screen.
            cmdHistorico.Enabled = False
            cmdDetalhe.Enabled = False
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Exclui, CRToolBar80.crEnumTBBotaoStatus.crDesabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Imprime, CRToolBar80.crEnumTBBotaoStatus.crDesabilitado)
            lfLoading = True
            ' The current version and revision are kept as the source key for the copy. The text
            ' boxes are about to hold the new key.
            lsVersaoAtual = txVersao.Text
            lsRevisaoAtual = txRevisao.Text
            txVersao.Enabled = True
            ' Only the revision rises; the version stays and remains editable. Example: "04"
            ' becomes 5 and is shown as "05".
            txRevisao.Text = VB6Methods.Format6(CShort(txRevisao.Text) + 1, "0#", 0, 0)
            txeDtInicio.Enabled = True
            txeDtFim.Enabled = True
            lblStatus.Caption = "ABERTO"
            txRevisao.Enabled = True
            lfLoading = False
            ' Clicking Salva programmatically runs the new revision through the same validation
            ' and insert as a manual save. lfNovaVersao makes that branch skip the reload, and
            ' lfErroSalva tells whether it succeeded.
            lfNovaVersao = True
            lfModoEdicao = 1
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Salva)
            lfNovaVersao = False
            If Not lfErroSalva Then
                ' The new key is read back from the boxes after the save, since the user could
                ' have changed the version before it.
                lsCodNovo = txCodPlano.Text
                lsVersaoNova = txVersao.Text
                lsRevisaoNova = txRevisao.Text
                'cria um novo plano, copiando todos os dados do anterior

                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                'Inicia o indicador de progresso
                If CR_fSetProgresso("Copiando dados do Plano...", 2, "", "", siProgressoAtual) Then
                End If
                ' The row set is opened on the old key. Inside the loop the key properties are
                ' switched to the new version and revision before Salva(1), so each row read is
                ' written again under the new key. LeProximo then continues the set opened by
                ' MontaSet.
                With oPlnDet
                    .CodEmpresa = P_EmpCurso
                    .CodPlanoCapacitacao = txCodPlano.Text
                    .VERSAO = lsVersaoAtual
                    .Revisao = lsRevisaoAtual
                    liRegTotal = .CalcNroRegistros()
                    If liRegTotal > 0 Then
                        ' Declining jumps to EndFunction after the new revision has already been
                        ' saved, so that revision remains without copied rows.
                        If VB6Methods.MsgBox6("Serão processados " & liRegTotal & " registros! Continua?", vbQuestion + vbYesNo, "Confirmação") <> vbYes Then
                            GoTo EndFunction
                        End If
                        ' Each row advances the progress by 100/total. For example, with 200 rows
                        ' each adds 0.5, and row 150 shows 75. The clamp keeps the rounded value
                        ' within 100.
                        sngPctRegistro = 100 / liRegTotal
                        .OrdemSet = 0
                        .TotalSet = True
                        .MontaSet(0, "")
                        liRegAtual = 0
                        Do While .Retorno = 0
                            .VERSAO = lsVersaoNova
                            .Revisao = lsRevisaoNova
                            If .BuscaChave() Then
                            End If
                            .Salva(1)
                            VB6Methods.DoEvents6()
                            liRegAtual += 1
                            siProgressoAtual = CShort(liRegAtual * sngPctRegistro)
                            If siProgressoAtual > 100 Then siProgressoAtual = 100
                            If CR_fSetProgresso("Copiando dados do Plano...", 1, "", "", siProgressoAtual) Then
                            End If
                            .LeProximo(0)
                        Loop
                        'copia os Valores e Mão-de-obra alocada
                        siProgressoAtual = 0
                        If CR_fSetProgresso("Copiando Valores do Plano...", 1, "", "", siProgressoAtual) Then
                        End If
                        ' The value rows are copied the same way, old key read and new key
                        ' written. This block is nested inside the detail-count check, so it runs
                        ' only when the old version had detail rows.
                        With oVlrCap
                            .CodEmpresa = P_EmpCurso
                            .CodPlanoCapacitacao = lsCodNovo
                            .Versao = lsVersaoAtual
                            .Revisao = lsRevisaoAtual
                            liRegTotal = .CalcNroRegistros()
                            If liRegTotal > 0 Then
                                sngPctRegistro = 100 / liRegTotal
                                .TotalSet = True
                                .MontaSet()
                                liRegAtual = 0
                                Do While .Retorno = 0
                                    .Versao = lsVersaoNova
                                    .Revisao = lsRevisaoNova
                                    If .BuscaChave() Then
                                    End If
                                    .Salva(1)
                                    VB6Methods.DoEvents6()
                                    liRegAtual += 1
                                    siProgressoAtual = CShort(liRegAtual * sngPctRegistro)
                                    If siProgressoAtual > 100 Then siProgressoAtual = 100
                                    If CR_fSetProgresso("Copiando dados do Plano...", 1, "", "", siProgressoAtual) Then
                                    End If
                                    .LeProximo(0)
                                Loop
                            End If
                        End With
                    End If
                End With
                'pos-ajustes
                sLimpaTela()
                cmdProcStatus.Caption = "Fecha Plano"
                sCarregaPlanos()  'rele os Planos cadastrados
            End If
        End If
' Common exit for success, user abort and errors resumed from the handler; it always resets the
' progress indicator and cursor.
EndFunction:
        CR_sResetProgresso()
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Processamento")
        Resume EndFunction
    End Sub

    ''' <summary>
    ''' Enabled by sMostraDados only for a closed plan. Sets status 0, logs a history row and an
    ''' audit entry, then reloads the screen.
    ''' </summary>
    Private Sub cmdReabrePlano_Click() Handles cmdReabrePlano.Click
        On Error GoTo ErrorHandler
        If oErr.CR_Msg(MsgBoxMsgNumber:=12, MsgBoxStyle:=36, sTitlePadrao:="Confirmação") <> vbYes Then Exit Sub
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        'processa reabertura do Plano
        With oPlnCap
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = txCodPlano.Text
            .Versao = txVersao.Text
            .Revisao = txRevisao.Text
            ' muda em PlnCap 
            If .AlteraStatus(0) Then
            End If
        End With
        'loga no Histórico (uma versão SAVE será feita logo abaixo)
        With oPlnCapHist
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = txCodPlano.Text
            .Versao = txVersao.Text
            .Revisao = txRevisao.Text
            ' .NET Format needs MM for month and HH for 24-hour time to match the VB6-style
            ' "dd/mm/yyyy" and "hh:mm:ss" used elsewhere.
            .DataAlteracao = Format(Today, "dd/MM/yyyy")
            .HoraAlteracao = Format(TimeOfDay, "HH:mm:ss")
            .Historico = "*** Reabertura de Plano " & txVersao.Text & "." & txRevisao.Text
            If .BuscaChave() Then
                'grava o registro lido
            End If
            .Salva(1)
        End With
        oAudit.CR_Registra("Plano de Capac./Plano:" & txCodPlano.Text & "/Reabertura de Plano " & txVersao.Text & "." & txRevisao.Text)
        'rele o Plano após o processamento
        sMostraDados()
EndFunction:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Reabertura de Plano")
        Resume EndFunction
    End Sub
    ''' <summary>
    ''' Errors are ignored here. Opens the supplement form modally, then reads the supplementary
    ''' value again and shows it. The plan code comes from T_TRN.T_pcpCodPlano, set by the tree
    ''' click, and not from the text box.
    ''' </summary>
    Private Sub cmdSuplemento_Click() Handles cmdSuplemento.Click
        On Error Resume Next
        MDITrein.WindowState = FormWindowState.Maximized
        fPlanoCapSuplemento.Show(1, Nothing)
        Dim dOrcamSuplem As Double
        With oPlnCap
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
            .Versao = txVersao.Text
            .Revisao = txRevisao.Text

            dOrcamSuplem = .BuscaValorSuplementar()
            txOrcamSuplem.Text = VB6Methods.Format6(dOrcamSuplem, "#,##0.00", 0, 0)

        End With

    End Sub
    ''' <summary>
    ''' Needs the include privilege. After the modal transfer form the button stays disabled until
    ''' sMostraDados shows a closed plan again.
    ''' </summary>
    Private Sub cmdTransfer_Click() Handles cmdTransfer.Click
        On Error Resume Next
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
        fPlanoCapTransfer.Show(1, Nothing)
        cmdTransfer.Enabled = False
    End Sub
    ''' <summary>
    ''' Dispatches by button key. Any error is shown through CR_ExibeErros and resumes at tbSai, so
    ''' the cursor is reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo tbErro
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            ' Clears the screen first, then enables the key fields. New plans start at version 1,
            ' revision "01" and status ABERTO, and lfModoEdicao 1 makes Salva insert.
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
                lfModoEdicao = 1
                txCodPlano.Enabled = True
                sLimpaTela()

                txDenom.Enabled = True
                txeDtInicio.Enabled = True
                txeDtFim.Enabled = True
                txVersao.Enabled = True
                txRevisao.Enabled = True
                txVersao.Text = 1
                txRevisao.Text = VB6Methods.Format6(1, "0#", 0, 0)
                lblStatus.Caption = "ABERTO"
                frEdicao.Enabled = True

                frEdicao.Caption = "Inclusão"
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Cancela, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
                txCodPlano.Enabled = True
                txCodPlano.SetFocus()

            ' Needs the delete privilege and a confirmation. Deletes the displayed version's key,
            ' and only a Retorno of 0 rebuilds the tree.
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) Then Exit Sub
                If oErr.CR_Msg(sTitlePadrao:="Confirmação", MsgBoxMsgNumber:=12, MsgBoxStyle:=292) <> vbYes Then Exit Sub
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oPlnCap
                    .CodEmpresa = P_EmpCurso
                    .CodPlanoCapacitacao = txCodPlano.Text
                    .Versao = txVersao.Text
                    .Revisao = txRevisao.Text

                    .Exclui()
                    If .Retorno = 0 Then   'dados OK
                        sCarregaPlanos()     'abandona o Plano atual
                    End If
                End With
                MousePointer = VBRUN.MousePointerConstants.vbDefault

            Case "SALVA"
                ' Set to failure before any check, so every early Exit Sub below counts as a
                ' failed save for cmdProcStatus_Click.
                lfErroSalva = True
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
                If Trim(txCodPlano.Text) = "" Then
                    oErr.CR_Msg(sTitlePadrao:="Crítica", MsgBoxMsgNumber:=490, MsgBoxStyle:=16)
                    txCodPlano.SetFocus()
                    Exit Sub
                End If
                ' The version must be 1 to 9, a single digit, because the tree click reads the
                ' version as the first character of the node tag. Non-numeric text makes CShort
                ' raise, which tbErro handles.
                If CShort(txVersao.Text) < 1 Or CShort(txVersao.Text) > 9 Then
                    oErr.CR_Msg(MsgBoxMsgNumber:=531, MsgBoxStyle:=16, sTitlePadrao:="Crítica")
                    txVersao.SetFocus()
                    Exit Sub
                End If
                ' The revision must be 1 to 99, so it fits the two-digit "0#" form used in the
                ' tree keys and captions.
                If CShort(txRevisao.Text) < 1 Or CShort(txRevisao.Text) > 99 Then
                    oErr.CR_Msg(MsgBoxMsgNumber:=531, MsgBoxStyle:=16, sTitlePadrao:="Crítica")
                    txRevisao.SetFocus()
                    Exit Sub
                End If

                ' An empty budget becomes 0, so the CDbl below gets a number.
                If Trim(txOrcamAprov.Text) = "" Then txOrcamAprov.Text = 0

                If Trim(txDenom.Text) = "" Then
                    oErr.CR_Msg(sTitlePadrao:="Crítica", MsgBoxMsgNumber:=491, MsgBoxStyle:=16)
                    txDenom.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsDate6(txeDtInicio.FormattedText) Then
                    oErr.CR_Msg(sTitlePadrao:="Crítica", MsgBoxMsgNumber:=22, MsgBoxStyle:=16)
                    txeDtInicio.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsDate6(txeDtFim.FormattedText) Then
                    oErr.CR_Msg(sTitlePadrao:="Crítica", MsgBoxMsgNumber:=22, MsgBoxStyle:=16)
                    txeDtFim.SetFocus()
                    Exit Sub
                End If
                ' DateDiff in days from start to end must not be negative. An end of 05/03 against
                ' a start of 10/03 gives -5 and is rejected; equal dates pass.
                If VB6VariantMethods.DateDiff6("d", txeDtInicio.FormattedText, txeDtFim.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                    oErr.CR_Msg(MsgBoxMsgNumber:=238, MsgBoxStyle:=16, sTitlePadrao:="Crítica")
                    txeDtInicio.SetFocus()
                    Exit Sub
                End If
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oPlnCap
                    .CodEmpresa = P_EmpCurso
                    .CodPlanoCapacitacao = txCodPlano.Text
                    .Versao = txVersao.Text
                    .Revisao = txRevisao.Text
                    .Denominacao = txDenom.Text
                    .InicioVigencia = txeDtInicio.FormattedText
                    .FimVigencia = txeDtFim.FormattedText
                    ' The status saved follows the label: FECHADO gives 1, anything else gives 0.
                    .Status = If(lblStatus.Caption = "FECHADO", 1, 0)
                    .OrcamentoAprovado = CDbl(txOrcamAprov.Text)

                    ' The BuscaChave result is ignored. Salva receives lfModoEdicao, so 1 inserts
                    ' and 2 edits the displayed version.
                    If .BuscaChave() Then
                    End If
                    .Salva(lfModoEdicao)
                    ' A Retorno above 2 is shown as a message number. 0 is success. 1 and 2 show
                    ' nothing and leave lfErroSalva True.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(sTitlePadrao:="Salva", MsgBoxMsgNumber:=.Retorno, MsgBoxStyle:=16)

                    ElseIf .Retorno = 0 Then
                        lfErroSalva = False
                        ' Only an inclusion logs the opening of the version in the history.
                        If lfModoEdicao = 1 Then
                            'se estivermos incluindo um Plano, logo no Histórico temos uma nova versão
                            With oPlnCapHist
                                .CodEmpresa = P_EmpCurso
                                .CodPlanoCapacitacao = txCodPlano.Text
                                .Versao = txVersao.Text
                                .Revisao = txRevisao.Text
                                .DataAlteracao = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                .HoraAlteracao = VB6Methods.Format6(TimeOfDay, "hh:mm:ss", 0, 0)
                                .Historico = "*** Inclusão - abertura inaugural da Versão " & txVersao.Text & "." & txRevisao.Text
                                If .BuscaChave() Then
                                End If
                                .Salva(1)
                            End With
                        End If
                        'volta aos valores default
                        If Not lfNovaVersao Then
                            'carrega planos apenas se não incluímos nova versão
                            sCarregaPlanos()  'rele os Planos cadastrados
                            sLimpaTela()
                        End If
                    End If

                End With
                MousePointer = VBRUN.MousePointerConstants.vbDefault

            ' Clears the screen, disables Save and Cancel, and resets both edit flags.
            Case "CANCELA"
                sLimpaTela()
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Salva, CRToolBar80.crEnumTBBotaoStatus.crDesabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Cancela, CRToolBar80.crEnumTBBotaoStatus.crDesabilitado)
                lfModoEdicao = 0
                lfNovaVersao = False

            ' Needs the print privilege. The print form opens non-modally, and DoEvents plus
            ' Refresh let it paint before the cursor returns.
            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crImprimir, 0) Then Exit Sub
                'Carrega form para chamada do CrystalReport 
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                f76PlanoCapImprime.Show(0, Nothing)
                VB6Methods.DoEvents6()
                Refresh()
                MousePointer = VBRUN.MousePointerConstants.vbDefault

        End Select
' Shared exit of the toolbar handler; tbErro resumes here.
tbSai:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
tbErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume tbSai
    End Sub

    ''' <summary>
    ''' Increments I_ProcGeracaoAtivo, which Form_Unload decrements. Reads this screen's privileges
    ''' and binds all four data objects to the current connection before the tree is loaded. The
    ''' detail object uses different property names for the same settings.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 45
        Me.Left = 45
        I_ProcGeracaoAtivo += 1

        CRTBAR1.CR_MostraTitulo(MostraTituloTBar:=HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1022201")
        'INICIALIZA constantes com os privilégios do usuário corrente na tabela Usuários
        lsUsrPrivInd = T_TRN.T_Priv.TrPlanoCap

        'ajusta o objeto Planos ao DB corrente
        With oPlnCap
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oPlnDet
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With oVlrCap
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oPlnCapHist
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        lfNovaVersao = False
        sCarregaPlanos()
    End Sub
    ''' <summary>
    ''' Rebuilds the tree with the levels Root, plan, version. A plan node is added only when the
    ''' code differs from the previous row, so rows of one code must arrive together in the order of
    ''' OrdemSet 0. Keys are the letter P or V followed by code, version and the two-digit revision.
    ''' For example, code AB, version 2, revision 3 gives "VAB203". The plan node's key comes from
    ''' its first version row.
    ''' </summary>
    Private Sub sCarregaPlanos()
        Dim sNomePlanoAnterior As String = ""    'usado para pular cód+denom p/ id de vários programas
        Dim nodx As VBLibrary.VB6Node
        Dim sChavePai As String = ""

        On Error GoTo ErrorHandler

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        'monta em memória a relação de Planos: codplano+denom>planos
        TWPlanos.Nodes.Clear()
        TWPlanos.Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
        TWPlanos.Indentation = 2
        TWPlanos.LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
        TWPlanos.ImageList = MDITrein.ImageList1
        ' Root node; its image index is an entry of MDITrein.ImageList1.
        nodx = TWPlanos.Nodes.Add(Nothing, 2, "Root", "Planos Existentes", 0, 0)
        nodx.Image = 24
        nodx.Expanded = True
        With oPlnCap
            .CodEmpresa = P_EmpCurso
            .OrdemSet = 0
            .TotalSet = True
            .MontaSet(False)
            sNomePlanoAnterior = ""
            Do While .Retorno = 0
                If sNomePlanoAnterior <> .CodPlanoCapacitacao Then
                    sChavePai = "P" & .CodPlanoCapacitacao & .Versao & VB6Methods.Format6(.Revisao, "0#", 0, 0)
                    nodx = TWPlanos.Nodes.Add("Root", 4, sChavePai, .CodPlanoCapacitacao & " - " & .Denominacao, 0, 0)
                    nodx.Tag = .CodPlanoCapacitacao
                    nodx.Image = 10
                    nodx.Expanded = True
                    sNomePlanoAnterior = .CodPlanoCapacitacao
                End If
                nodx = TWPlanos.Nodes.Add(sChavePai, 4, "V" & .CodPlanoCapacitacao & .Versao & VB6Methods.Format6(.Revisao, "0#", 0, 0), "Versão: " & .Versao & "." & VB6Methods.Format6(.Revisao, "0#", 0, 0), 0, 0)
                ' Tag "version@revision", such as "2@3", is parsed again by TWPlanos_NodeClick.
                nodx.Tag = .Versao & "@" & .Revisao
                nodx.Image = 17
                nodx.Expanded = True

                .LeProximo()
            Loop
        End With
        'posiciona na 2a. entrada (1o. plano), pois a primeira é o Root
        'sempre há ao menos um Plano. Este Plano é selecionado apenas inicialmente
        If TWPlanos.Nodes.Count > 1 Then
            TWPlanos.SelectedItem = TWPlanos.Nodes(2)
        End If
        TWPlanos.SetFocus()
EndFunction:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume EndFunction
    End Sub

    ''' <summary>
    ''' Balances the increment made in Form_Load.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        I_ProcGeracaoAtivo -= 1
    End Sub

    ''' <summary>
    ''' Root and plan nodes clear the screen, empty the shared plan code and drop to mode 0. Only
    ''' version nodes load data.
    ''' </summary>
    Private Sub TWPlanos_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWPlanos.NodeClick
        If Node.Parent Is Nothing Then
            sLimpaTela()
            T_TRN.T_pcpCodPlano = ""
            lfModoEdicao = 0
            Exit Sub
        End If
        If Strings.Left(Node.Key, 1) = "P" Then
            sLimpaTela()
            T_TRN.T_pcpCodPlano = ""
            lfModoEdicao = 0
            Exit Sub
        End If

        lfLoading = True
        ' The parent plan node's Tag holds the code. The version is the tag's first character, and
        ' the revision follows "@": tag "2@3" gives version "2" and revision "03".
        T_TRN.T_pcpCodPlano = CStr(Node.Parent.Tag)
        txCodPlano.Text = T_TRN.T_pcpCodPlano
        txVersao.Text = Strings.Left(CStr(Node.Tag), 1)
        txRevisao.Text = VB6Methods.Format6(Mid(CStr(Node.Tag), InStr(CStr(Node.Tag), "@") + 1), "0#", 0, 0)
        txCodPlano.Enabled = False
        txVersao.Enabled = False
        txRevisao.Enabled = False

        ' These shared T_TRN keys are read by sMostraDados and the other plan forms this screen
        ' opens.
        T_TRN.T_pcpVersao = txVersao.Text
        T_TRN.T_pcpRevisao = txRevisao.Text

        cmdProcStatus.Enabled = True

        cmdDetalhe.Enabled = True
        cmdHistorico.Enabled = True
        sMostraDados()
        frEdicao.Caption = "Edita"
        frEdicao.Enabled = True
        lfModoEdicao = 2
        lfLoading = False
        ' The toolbar string depends on whether sMostraDados left Delete enabled, which happens
        ' only for an open plan.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.Exclui) Then
            CRTBAR1.CR_SetBarra("1012201")
        Else
            CRTBAR1.CR_SetBarra("1022201")
        End If

    End Sub
    ''' <summary>
    ''' Reads the single record for the company, T_TRN.T_pcpCodPlano and the boxed version and
    ''' revision, so callers must set those first. On a hit it fills the fields and T_TRN and
    ''' switches the controls by status. On a miss the fields keep their values.
    ''' </summary>
    Private Sub sMostraDados()
        On Error GoTo RotErro
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        txVersao.Enabled = False
        txRevisao.Enabled = False
        With oPlnCap
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
            .Versao = txVersao.Text
            .Revisao = txRevisao.Text
            .TotalSet = False
            .MontaSet(False)
            If .Retorno = 0 Then
                txDenom.Text = .Denominacao
                T_TRN.T_pcpDenomPlano = txDenom.Text
                txeDtInicio.Text = VB6Methods.Format6(.InicioVigencia, "dd/mm/yyyy", 0, 0)
                txeDtFim.Text = VB6Methods.Format6(.FimVigencia, "dd/mm/yyyy", 0, 0)
                T_TRN.T_pcpDtInicio = txeDtInicio.Text
                T_TRN.T_pcpDtFim = txeDtFim.Text
                T_TRN.T_pcpOrcamento = .OrcamentoAprovado
                txOrcamAprov.Text = VB6Methods.Format6(.OrcamentoAprovado, "#,##0.00", 0, 0)
                T_TRN.T_pcpStatus = .Status
                Dim dOrcamSuplem As Double = .BuscaValorSuplementar()
                txOrcamSuplem.Text = VB6Methods.Format6(dOrcamSuplem, "#,##0.00", 0, 0)

                ' Status 1 is closed: dates and budget are locked, delete is disabled, and the
                ' post-closure actions and reopen are enabled. Status 0 is the reverse, with the
                ' button offering to close.
                If .Status = 1 Then
                    lblStatus.Caption = "FECHADO"
                    cmdProcStatus.Caption = "Nova Versão"
                    txeDtInicio.Enabled = False
                    txeDtFim.Enabled = False
                    txOrcamAprov.Enabled = False
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Exclui, CRToolBar80.crEnumTBBotaoStatus.crDesabilitado)
                    cmdSuplemento.Enabled = True
                    cmdTransfer.Enabled = True
                    cmdAtualiza.Enabled = True
                    cmdReabrePlano.Enabled = True
                Else
                    lblStatus.Caption = "ABERTO"
                    cmdProcStatus.Caption = "Fecha Plano"
                    txeDtInicio.Enabled = True
                    txeDtFim.Enabled = True
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Exclui, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
                    cmdSuplemento.Enabled = False
                    cmdTransfer.Enabled = False
                    cmdAtualiza.Enabled = False
                    cmdReabrePlano.Enabled = False
                End If

            End If
        End With
EndFunctionx:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
RotErro:
        'tratamento do erro
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibe Dados")
        Resume EndFunctionx
    End Sub

    ''' <summary>
    ''' Enables Save and Cancel only for user edits; lfLoading suppresses them while code fills the
    ''' box.
    ''' </summary>
    Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Salva, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Cancela, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub
    ''' <summary>
    ''' Same rule for the end date.
    ''' </summary>
    Private Sub txeDtFim_Change() Handles txeDtFim.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Salva, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Cancela, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub
    ''' <summary>
    ''' Same rule for the start date.
    ''' </summary>
    Private Sub txeDtInicio_Change() Handles txeDtInicio.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Salva, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Cancela, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub
End Class
