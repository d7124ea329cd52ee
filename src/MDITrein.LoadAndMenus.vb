' Runs the training module's MDI main window. On load it starts the shared library session and the
' option manager, sets up the calculation and factor objects, and adjusts which menus are visible;
' the form is then shown, and any failure unloads it with fErroCargaMDI set. Menus and toolbar
' stay disabled until a company is picked in the picSelEmp panel. cbEmpresa_Click then passes that
' company to the calculation, module and audit objects and to the registry, and re-enables the
' controls if T_fVerificaAcesso allows it. The lock option toggles on the Tag of mnuArqOpc(3) and
' on fModuloBloqueado, which QueryUnload checks; the other menu handlers map an index to a form to
' show.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Imports VB = Microsoft.VisualBasic
Imports VBLibrary


Partial Friend Class MDITrein
    Inherits VB6MdiForm

    'Local variable to hold Module status (enabled/disabled)

    'Local variable to hold error status (during form load)

    '* **************************************************
    '* Subs internas do formulário
    '* **************************************************

    Private Sub sSetStatus(ByVal pModo As Boolean)

        ' Errors are ignored so that a missing menu item or button does not stop the remaining
        ' items from being switched to the same mode.
        On Error Resume Next

        With Me

            ' Only file items 2, 3 and 5 follow the mode here, so items 0, 4 and 6 (company
            ' selection, titles, exit) stay usable when everything else is disabled.
            .mnuArqOpc(2).Enabled = pModo
            .mnuArqOpc(3).Enabled = pModo
            .mnuArqOpc(5).Enabled = pModo
            .mnuCadastros.Enabled = pModo

            .mnuTreinam.Enabled = pModo
            .mnuAvalia.Enabled = pModo
            .mnuBiblio.Enabled = pModo
            .mnuOpcoes.Enabled = pModo
            .mnuRelat.Enabled = pModo
            .mnuCustom.Enabled = pModo

            Dim iCont As Short
            ' Toolbar buttons are indexed from 1, and the loop includes the EMPRESA button, so it
            ' is disabled too when pModo is False.
            For iCont = 1 To .Toolbar.Buttons.Count
                .Toolbar.Buttons(iCont).Enabled = pModo
            Next iCont
        End With
    End Sub

    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click

        With Me
            ' Copies the .NET selection index into the VB6-compatible ListIndex before the entry
            ' text is read.
            .cbEmpresa.ListIndex = .cbEmpresa.SelectedIndex
            ' Cleared first so the company panel stays blank if the company fails to start below.
            .stBar.Panels(2).Text = ""
            ' Entries are split at the first hyphen into a trimmed code and a trimmed name; for
            ' "12 - Filial" InStr gives 4, Left takes "12 " giving "12", and Mid from 5 gives "
            ' Filial" giving "Filial". Hyphens after the first one stay in the name.
            CR77LibLogin.HSIS.CodEmpresa = Trim(VB.Left(.cbEmpresa.Text, InStr(.cbEmpresa.Text, "-") - 1))

            'Nome da empresa.
            CR77LibLogin.HSIS.NomeEmpresa = Trim(Mid(.cbEmpresa.Text, InStr(.cbEmpresa.Text, "-") + 1))

            '    'Verifica se Módulo já foi iniciado! BD do Módulo foi selecionado
            If CR77Lib.CR_f77IniciaEmpresa Then
                'Atualiza o objeto de cálculos
                With T_Main.oTRNObj
                    ' The same three assignments are made at load; they are repeated here because
                    ' the current company has changed.
                    .TRN_Cnx = CR77LibLogin.HSIS.BDConexao
                    .TRN_TpBanco = CR77LibLogin.HSIS.BDClasse
                    .TRN_CodEmpresa = CR77Lib.P_EmpCurso
                End With

                ' Panel 2 shows the code and name joined again with a hyphen, and only after the
                ' company has started successfully.
                .stBar.Panels(2).Text = CR77LibLogin.HSIS.CodEmpresa & "-" & CR77LibLogin.HSIS.NomeEmpresa

                'Atualiza última empresa selecionada
                With CR77Lib.oRegistry
                    ' Stores the chosen company code under HKEY_CURRENT_USER in a SOFTWARE subkey
                    ' built from HSIS.VERSAO, as value "Empresa" of "UltimaSelecao".
                    .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.CR_HKEY_CURRENT_USER
                    .CR_PermanentKey = "SOFTWARE"
                    .CR_SubKey = "Mitadex\" & CR77LibLogin.HSIS.VERSAO
                    Dim lWork As Short = CShort(.CR_GravaValor("UltimaSelecao", "Empresa", CR77LibLogin.HSIS.CodEmpresa))
                End With

                'Aqui deixa setado o contexto com a empresa corrente
                With CR77Lib.oModObj
                    ' The module object gets the workstation, the company and the restriction type
                    ' that the security manager returns for this company.
                    .CR_NroWSAtual = CR77LibLogin.HSIS.NroEstacao
                    .CR_CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CR_TipoRestricao = CR77Lib.oSegMgr.CR_TipoRestricao(CR77LibLogin.HSIS.CodEmpresa)
                End With

                'Aqui deixa setado o contexto com a empresa corrente
                With CR77Lib.oAudit
                    ' Audit entries from here on carry this company and the module number.
                    .CR_aCodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CR_aNroModulo = CR77LibLogin.HSIS.NroModulo
                End With

                'Habilita toolbar e menu, verifica acesso de usuário
                sSetStatus(True)
                ' T_fVerificaAcesso runs with everything enabled; when it returns False, the whole
                ' menu and toolbar are disabled again.
                If Not T_fVerificaAcesso() Then
                    'Desabilita toolbar e menu, novamente
                    sSetStatus(False)
                End If

                'verificar se ha cursos com validade proxima
                ' Alteração exibição de mensagem Treinamento
                If CR77Lib.oModObj.CR_fVerifVctoCursos(CR77LibLogin.HSIS.CodEmpresa, 1, T_Opcoes.DiasVctoCurso) = 1 Then
                    ' Mode 1 returning 1 means courses expire within T_Opcoes.DiasVctoCurso days;
                    ' the warning is audited before the user is asked, and No is the default
                    ' button.
                    CR77Lib.oAudit.CR_Registra("Aviso - Cursos com vencimento próximo")
                    If VB6Methods.MsgBox6("Há Cursos vencendo nos próximos " & CInt(T_Opcoes.DiasVctoCurso) & " dias! " & "Você deseja verificar a lista agora? A lista poderá ser verificada mais tarde através da rotina de controle de vencimentos.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Aviso") = MsgBoxResult.Yes Then
                        ' Mode 2 is called with the same company and day count only when the user
                        ' answers Yes; its result is ignored.
                        CR77Lib.oModObj.CR_fVerifVctoCursos(CR77LibLogin.HSIS.CodEmpresa, 2, T_Opcoes.DiasVctoCurso)
                    End If
                End If

                'chamada para "configuracao de licenca"
                CR77Lib.fVerificaChaveCripto()

                ' The panel hides only on success; if CR_f77IniciaEmpresa returns False it stays
                ' open and the controls keep the state set before, so another company can be
                ' chosen.
                .picSelEmp.Visible = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Closes the panel without choosing a company and re-enables only the EMPRESA button so the
    ''' panel can be reopened; the menus stay as sSetStatus left them.
    ''' </summary>
    Private Sub cmdFecha_Click() Handles cmdFecha.Click
        With Me
            .picSelEmp.Visible = False
            .Toolbar.Buttons.Item("EMPRESA").Enabled = True
        End With
    End Sub

    Private Sub MDIForm_Load() Handles MyBase.Load

        ' Any error goes to Trata_Erro, which shows it and falls through to Exit_Procedure, so
        ' every error ends with the form unloaded.
        On Error GoTo Trata_Erro

        Dim Anterior As Short

        ' Registers this form as the MDI parent with the view library before any other setup.
        CR77LibView.CR_s76SetMDI(Me)

        With Me
            .WindowState = FormWindowState.Maximized
            ' Reset at the start and set to True only at Exit_Procedure; QueryUnload skips the
            ' exit confirmation when it is True.
            fErroCargaMDI = False

            'Seta menus e botões checados
            .mnuArqOpc(4).Checked = HSIS.MostraTituloTBar
            ' Everything starts disabled; cbEmpresa_Click enables the controls once a company is
            ' chosen.
            Call sSetStatus(False)

            ' The logo is optional and is loaded into FMDI only when Dir6 finds the file in the
            ' root directory.
            If VB6Methods.Dir6(CR77LibLogin.HSIS.DiretorioRoot & "LOGOTIPO.JPG") <> "" Then
                FMDI.Picture = VB6Methods.LoadPicture6(CR77LibLogin.HSIS.DiretorioRoot & "LOGOTIPO.JPG")
            End If

            ' Anterior is reused as scratch: first the previous-instance flag, then the update
            ' check result, then results that are discarded.
            Anterior = CShort(VisualBasic6_Support.App6.PrevInstance)
            If CR77Lib.CR_f77Inicializa(Anterior, VB.Command(), CR77LibLogin.HSIS.NroModulo) Then
                Anterior = CR77Lib.CR_f77VerificaAtualizacao
                ' Loading continues only when CR_f77VerificaAtualizacao returns 0 or 1; any other
                ' value unloads the form.
                If Anterior < 0 Or Anterior > 1 Then GoTo Exit_Procedure
                ' The option manager must have the connection, module, database class, user and
                ' audit settings before CR_Inicializa, and options are loaded only after it
                ' succeeds.
                With T_TRN.oOpcMgr
                    .CR_Conexao = CR77LibLogin.HSIS.BDConexao
                    .CR_NroModulo = CR77LibLogin.HSIS.NroModulo
                    .CR_ClasseBD = CR77LibLogin.HSIS.BDClasse
                    .CR_UserNivel = CR77LibLogin.HSIS.UsrNivel
                    .CR_NomeComputador = CR77LibLogin.HSIS.NomeEstacao
                    .CR_UserID = UCase(CR77LibLogin.HSIS.UsrNome)
                    .CR_AuditAtiva = CR77LibLogin.HSIS.GeraTrilha
                    If Not .CR_Inicializa() Then GoTo Exit_Procedure
                    Call T_sCarregaOpcoes()
                    ' If the user's company list cannot be loaded, the load aborts and the form
                    ' unloads.
                    If Not CR_f76CarregaEmpresasUsuario Then GoTo Exit_Procedure
                    CR77Lib.fBuscaChaveClienteNaMitadex()
                End With

                'Customizações
                .stBar.Panels(4).Text = "Versão: " & CR77Lib.gVersaoLicenca.Replace("777", "800")

                ' The result only goes into Anterior and is not checked, so a customization
                ' failure does not stop the load.
                Anterior = CShort(CR77LibView.CR_f77CarregaCustomizacoes)

                ''''ajuste de help 17082007
                VisualBasic6_Support.App6.HelpFile = CR_f76SetCaminhoAjuda("CRTrn77.chm")

                'Coloca o caminho de Help
                Call setaHelpContextID(Me)

                ' inicializa o vetor do Formulário Aproveitado aqui pra evitar erro dentro da rotina de formulários objetivos
                vCateg(0) = "APRV"
                ' Indexes 0 to 5 are filled here, before any form that reads vCateg can be opened.
                vCateg(1) = "AVAL"
                vCateg(2) = "AVL1"
                vCateg(3) = "AVL2"
                vCateg(4) = "AVL3"
                vCateg(5) = "DIAG"

                'Atualiza o objeto de cálculos
                With T_Main.oTRNObj
                    .TRN_Cnx = CR77LibLogin.HSIS.BDConexao
                    .TRN_TpBanco = CR77LibLogin.HSIS.BDClasse
                    .TRN_CodEmpresa = CR77Lib.P_EmpCurso
                End With

                With T_TRN.oFator
                    .CR_BDClasse = CR77LibLogin.HSIS.BDClasse
                    .CR_BDConexao = CR77LibLogin.HSIS.BDConexao
                    ' The factor initialisation result is discarded, so failure here does not
                    ' abort the load.
                    Anterior = CShort(.CR_Inicializa())
                End With

                FMDI.mnuCadOpc_012.Visible = True
                .mnuCadOpc(13).Visible = True

                If (HSIS.CustomID = "CST0068") Then
                    ' In a menu caption "&&" shows as a single literal ampersand rather than
                    ' marking an access key.
                    .mnuCadOpc(0).Caption = "Ação de T&&D"
                End If

                ' CST0139 - REMOÇÃO RUBRICA
                If HSIS.CustomID <> "CST0139" Then
                    ' Supplier registration and report items 7 and 8 stay visible only for the
                    ' CST0139 custom ID and are hidden for every other one.
                    .mnuCadOpc(14).Visible = False
                    .mnuRelOpc(7).Visible = False 'Relatório de Parcerias com Fornecedores
                    .mnuRelOpc(8).Visible = False 'Relatório de Capacitação
                End If

                If Not CR77Lib.f77ExisteColunaTabela("TRN_SOLIC_TREIN", "*") Then
                    ' The training menu item 11 is hidden when the check on TRN_SOLIC_TREIN with
                    ' "*" returns False.
                    .mnuTrnOpc(11).Visible = False
                End If

                Dim w As String = ""
                ' Module option 9/26 is read into w; the value "1", ignoring surrounding spaces,
                ' hides toolbar button 99.
                CR77Lib.oFAD.CR_fGetOpcaoModulo(9, 26, w)
                If w.Trim() = "1" Then
                    .Toolbar_Button99.Visible = False
                End If

                'Desenha controles (Set de Status)
                fModuloBloqueado = False
                .stBar.Panels(3).Text = "ATIVO"

                ' Tag "D" marks the unlocked state that mnuArqOpc_click case 3 reads to decide
                ' between locking and unlocking.
                .mnuArqOpc(3).Tag = "D"
                .Show()
                .MousePointer = VBRUN.MousePointerConstants.vbDefault
                ' This is the only path that leaves the form loaded; every other path reaches
                ' Exit_Procedure.
                Exit Sub

            End If
            ' Reached when CR_f77Inicializa returns False.
            GoTo Exit_Procedure
        End With

Trata_Erro:
        ' After the error is shown, execution falls through into Exit_Procedure.
        Anterior = CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga da MDI", 0))

Exit_Procedure:
        fErroCargaMDI = True
        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
        ' Unloading raises QueryUnload, which asks for no confirmation because fErroCargaMDI is
        ' now True.
        VB6Methods.Unload6(Me)

    End Sub

    '* **************************************************
    '* Finalização da aplicação
    '* **************************************************
    Private Sub MDIForm_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload

        'Verifica status
        If fModuloBloqueado Then
            ' Closing is refused while the module is locked; the user must unlock it first.
            VB6Methods.MsgBox6("Desbloqueie o Módulo para encerrar!", MsgBoxStyle.Critical, "Aviso")
            Cancel = True
        ElseIf Not fErroCargaMDI Then
            'Verifica se realmente deseja sair
            Cancel = CR77Lib.CR_f76ConfirmaEncerramento
        End If
    End Sub

    Private Sub MDIForm_Unload(ByRef Cancel As Short) Handles Me.Unload

        ' Errors are ignored so each cleanup step still runs when an earlier one fails, such as
        ' closing a connection that was never opened.
        On Error Resume Next

        With Me

            .MousePointer = VBRUN.MousePointerConstants.vbHourglass

            ' Customizations and the option manager are released before the shared database
            ' connection is closed and cleared.
            CR77Lib.CR_s77FechaCustomizacoes()

            'Destrói o objeto CROpcMgr
            T_TRN.oOpcMgr = Nothing

            'Fecha Conexão
            CR77LibLogin.HSIS.BDConexao.Close()
            CR77LibLogin.HSIS.BDConexao = Nothing
        End With
    End Sub

    '******************************************************************************
    'Janela de menu de ajuda
    '******************************************************************************
    Private Sub mnuAjuOpc_click(ByRef Index As Short)
        On Error Resume Next
        ' Indexes not listed do nothing; index 2 hides the selection panel and then shows the
        ' session info modally.
        Select Case Index
            Case 0 ' tópicos de ajuda
                CR77LibHHelp.CR_s77ObtemAjuda(VisualBasic6_Support.App6.HelpFile)
            Case 2 ' sessão
                Me.picSelEmp.Visible = False
                f77InfoSessao.Show(1)
        End Select
    End Sub



    '**************************************************
    '** Menu de Arquivo
    '**************************************************
    Private Sub mnuArqOpc_click(ByRef Index As Short)

        On Error Resume Next

        Select Case Index 'opção selecionada
            Case 0 'sel empresa

                'Não deixa selecionar empresa com VB com forms abertos
                If Me.ActiveForm Is Nothing Then
                    Me.picSelEmp.Visible = True
                    Call sSetStatus(False)
                Else
                    VB6Methods.MsgBox6("Feche todas as telas para selecionar Empresa!", MsgBoxStyle.Critical, "Seleção")
                End If

            Case 2 'Senha
                Dim retorno As Boolean = CR77LibLogin.oLogin.CR_TrocaSenha(CR77LibLogin.HSIS.UsrNome)
                If retorno Then
                    CR77Lib.oAudit.CR_Registra("Troca de Senha")
                End If
            Case 3 'Bloqueio
                ' Tag "D" means unlocked, so the module is locked; any other tag leads to the
                ' unlock path.
                If FMDI.mnuArqOpc(3).Tag = "D" Then
                    'Nao deixa bloq Modulo com VB com forms abertos
                    If FMDI.ActiveForm Is Nothing Then
                        ' After everything is disabled, items 0, 2 and 4 are turned off and item 3
                        ' back on, so only unlock and exit stay available.
                        Call sSetStatus(False)
                        FMDI.mnuArqOpc(0).Enabled = False
                        FMDI.mnuArqOpc(3).Enabled = True
                        FMDI.mnuArqOpc(2).Enabled = False
                        FMDI.mnuArqOpc(4).Enabled = False
                        FMDI.mnuArqOpc(3).Caption = "&Desbloqueia Módulo..."
                        FMDI.mnuArqOpc(3).Tag = "B"
                        Me.picSelEmp.Visible = False
                        Me.Toolbar.Buttons.Item("EMPRESA").Enabled = False
                        Me.stBar.Panels(3).Text = "BLOQUEADO"
                        ' While this is True, QueryUnload refuses to close the form.
                        fModuloBloqueado = True
                    Else 'Com VB forms abertos
                        VB6Methods.MsgBox6("Feche todas as telas para bloquear o Módulo!", MsgBoxStyle.Critical, "Seleção")
                    End If
                Else
                    ' Unlocking needs CR_LoginInterno to return a profile with a non-empty user ID
                    ' for the current user; otherwise the module stays locked and no message is
                    ' shown.
                    Dim oUsuario As CRLgnMgr80.CRPerfil = CR77LibLogin.oLogin.CR_LoginInterno(CR77LibLogin.HSIS.UsrNome)
                    If Not oUsuario Is Nothing Then
                        If oUsuario.CR_UserID <> "" Then
                            ' Same enable-then-check pattern as company selection, followed by
                            ' restoring the lock item's caption and tag and the other file items.
                            Call sSetStatus(True)

                            If Not T_fVerificaAcesso() Then
                                'Desabilita toolbar e menu, novamente
                                Call sSetStatus(False)
                            End If
                            FMDI.mnuArqOpc(3).Caption = "&Bloqueia Módulo..."
                            FMDI.mnuArqOpc(3).Tag = "D"

                            FMDI.mnuArqOpc(0).Enabled = True
                            FMDI.mnuArqOpc(3).Enabled = True
                            FMDI.mnuArqOpc(2).Enabled = True
                            FMDI.mnuArqOpc(4).Enabled = True
                            fModuloBloqueado = False
                            Me.stBar.Panels(3).Text = "ATIVO"
                        End If
                    End If
                End If
            Case 4 'Esconde titulos

                ' The toggled check is stored in HSIS.MostraTituloTBar, the same setting load uses
                ' to set the initial check.
                Me.mnuArqOpc(4).Checked = Not Me.mnuArqOpc(4).Checked
                HSIS.MostraTituloTBar = Me.mnuArqOpc(4).Checked
            Case 6 'Sair
                VB6Methods.Unload6(Me)
        End Select

    End Sub

    '**************************************************
    '** Menu de Avaliação de Eficácia
    '**************************************************
    Private Sub mnuAvalEficOpc_Click(ByRef Index As Short)

        ' The hourglass is set before dispatch; both the normal exit and the error path restore
        ' the default pointer, and unlisted indexes show nothing.
        On Error GoTo Trata_Erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case Index

            Case 0 'Tipo de questão
                f77AvalEficTpQuestao.Show()
            Case 1 'Grupo de questão
                f77AvalEficGrpQuestao.Show()
            Case 2 'Questões
                f77AvalEficQuestoes.Show()
            Case 4 ' Ficha de Avaliação
                f77AvalEficFichaHeader.Show()
            Case 6 'Emissão de Fichas de Avaliação
                f77AvalEficEmissaoFicha.Show()
            Case 8 'Participantes da Avaliação
                f77AvalEficParticipantes.Show()
            Case 9 ' Tabulação/Avaliação
                f77AvalEficFichaTabulacao.Show()
        End Select

Exit_Procedure:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:

        ' Errors are reported through CR_TrataErros with a section title, and the form stays open.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Avaliação de Eficácia Treinamento")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub


    Private Sub mnuAvlOpc_Click(ByRef Index As Short)

        On Error GoTo Trata_Erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With Me

            'desabilitar picSelecao
            .picSelEmp.Visible = False

            Select Case Index

                Case 0 'Avalia Desempenho
                    fAvalDesemp.Show()

            End Select

        End With

Exit_Procedure:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:

        'Quando sai de Customização
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Avaliação")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub


    '**************************************************
    '** Menu de Avaliação de Reação
    '**************************************************
    Private Sub mnuAvlReacOpc_Click(ByRef Index As Short)

        On Error GoTo Trata_Erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Indexes 3 and 5 have no case, so choosing them only toggles the pointer.
        Select Case Index

            Case 0 'Tipo de Questões
                fARTpQuestao.Show()
            Case 1 'Grupo de Questões
                fARGrpQuestao.Show()
            Case 2 'Questões
                f76ARQuestoes.Show()
            Case 4 'Ficha de Avaliação
                fARFichaHeader.Show()
            Case 6 'Mala-direta
                fARFichaIndiv.Show()
            Case 7 'Tabulação/Com Espera
                f76ARFichaTabulacao.Show()
        End Select

Exit_Procedure:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Avaliação de Reação")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    '**************************************************
    '** Menu de Biblioteca
    '**************************************************
    Private Sub mnuBibOpc_Click(ByRef Index As Short)

        On Error GoTo Trata_Erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With Me
            .picSelEmp.Visible = False

            Select Case Index

                Case 0 ' opção selecionada

                    Call f77BibliotecaAcervo.Show()

                Case 1 ' opção selecionada

                    Call f77BibliotecaEditores.Show()

            End Select

        End With

Exit_Procedure:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Biblioteca")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub mnuCadOpc_Click(ByRef Index As Short)

        On Error GoTo Trata_Erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With Me
            .picSelEmp.Visible = False
            Select Case Index ' opção selecionada

                Case 0 ' Guia de Cursos

                    ' f77Selecao is unloaded before the course guide is shown.
                    Call VB6Methods.Unload6(f77Selecao)
                    Call f77CursoGuia.Show()

                Case 1 ' Cadastro de Disciplinas

                    Call f76Disciplinas.Show()

                Case 2 ' Cadastro de Instrutores

                    Call fInstrutorGuia.Show()

                Case 4 ' Cadastro de Conceitos

                    Call f76Conceitos.Show()

                Case 6 ' Cadastro de Recursos

                    Call fRecursos.Show()

                Case 7 ' Cadastro de Locais

                    Call fLocalGuia.Show()

                Case 9 ' Fatores

                    With T_TRN.oFator
                        ' The factor object set up at load gets the root directory before CR_Exibe
                        ' shows its own screen.
                        .CR_DirRoot = HSIS.DiretorioRoot
                        Call .CR_Exibe()
                    End With

                Case 11 'Cadastro de Conta de Treinamento

                    Call f76ContaTreinamento.Show()

                Case 13 'Cadastro de Habilidades

                    Call f76Habilidades.Show()

                Case 14 'Cadastro de Fornecedores
                    Call f77Fornecedor.Show()

            End Select

        End With

Exit_Procedure:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Cadastros")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    '**************************************************
    '** Menu de Custom
    '**************************************************
    Private Sub mnuCustomOpc_Click(ByRef Index As Short)

        Me.picSelEmp.Visible = False
        ' Each custom menu item carries its customization identifier in Tag, which is passed with
        ' the module number; this handler has no error trap of its own.
        CR77Lib.CR_s77ExecutaCustomizacao(CR77LibLogin.HSIS.NroModulo, CStr(Me.mnuCustomOpc(Index).Tag))

Exit_Procedure:

        Exit Sub

    End Sub
End Class
