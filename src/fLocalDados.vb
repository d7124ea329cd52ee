Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Imports VB = Microsoft.VisualBasic

''' <summary>
''' Edits one external training venue, keyed by the code that Form_Load puts in status bar panel 1.
''' Only Save and Cancel act. The enabled state of the Save button is the form's only "changed"
''' flag.
''' </summary>
Friend Class fLocalDados

    Private lfModoEdicao As Short 'Armazena o modo de edição do formulário se 0 indica alteração e 1 inclusão
    'OBS: Esta variável é falsa no escopo do form se destina apenas so gerenciamento de transações, ou seja
    '     diferente de zero indica que é uma inclusão o que significa que os dados devem ser recarregados

    Private lfLoading As Short 'Indica que a sub de carga do formulário que é carregar os dados do registro na tela está sendo EXECUTADA
    '                          'este controle se faz necessário pois ao EXECUTAR o código de carga os combos, list, outros, set a propriedade text deste objetos
    '                           desta forma o form query change deste objetos serão disparados causando a sinalização de alteração da tela
    '                           devemos IMPEDIR que o estado seja alterado justamente durante a carga

    Private lfLoadMask As Short 'Usado para indicar a carga da mask/texto do CEP, se TRUE as alterações do CEP não sinalizam alteração da tela

    Private lsUsrPrivInd As String = "" 'Nível de acesso do usuário ao cadastro de locais
    ''' <summary>
    ''' This one instance serves every load and save on this form. Its BD is set in Form_Load before
    ''' the first sMostraTela.
    ''' </summary>
    Dim oDadoLoc As New oDadosLocal     'Declara uma referência forte com a classe de dados de local

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        ObjectIsInitializing = False
    End Sub

    Private Sub cmdPlist_Click() Handles cmdPlist.Click

        ' The pointer goes back to default only in PL1_Change or PL1_TrapError. A new picklist
        ' path must raise one of them.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass 'SETA o mouse para o modo de espera

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        PL1.Tipo = CRPLst80.crEnumTipoPickList.tpPL_TABELA   'Indica que é uma tabela
        PL1.Titulo = "Estados" 'Título da tela de pesquisa
        PL1.Sql = "ESTADO " 'Comando que indica a tabela onde deve ser feita a pesquisa
        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Select Case button.Key 'Seleciona qual botao foi clicado
            Case "SAI" 'SAI do formulario
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub 'Pode se utilizar o RETURN pois não era necessario limpara a mascara de edição dos botões

            Case "INCLUI", "EDITA", "EXCLUI" 'Não permitidos

            Case "SALVA"

                'Prepara para a gravação das informações
                'Verifica se o usuário tem nível de acesso para utilizar estar rotina
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.tpPriv_ALTERA, 0) Then Exit Sub

                'Se codigo de estado estiver preenchido
                If Trim(txUF.Text) <> "" Then

                    'Força o text do codigo estado a maiusculo
                    txUF.Text = UCase(txUF.Text)

                    'Verifica a existencia do estado
                    If oModObj.CR_fGetDescrCarac("ESTADO", txUF.Text) = "" Then
                        oErr.CR_Msg(24, 16, "Crítica")
                        txUF.SetFocus()
                        Exit Sub
                    End If
                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass 'Mostra estado de espera do mouse

                'Alimenta propriedadas da classe de dados com dados na tela
                With oDadoLoc

                    ' Panel 1 is the record key, not just a caption. Changing its text changes
                    ' which record is saved.
                    .CodLocal = stBar.Panels(1).Text 'Recupera chave do registro edição/inlcusão
                    .Proprietario = txProp.Text
                    .EndRua = txRua.Text
                    .EndNumero = txNro.Text
                    .EndComplem = txCompl.Text
                    .EndBairro = txBairro.Text
                    .EndMunicipio = txMunic.Text
                    .EndEstado = txUF.Text
                    ' The mask is cleared when a record is loaded, so it is set again here to read
                    ' the value in the same five plus three digit layout as when typed. lfLoadMask
                    ' is already -1 after LostFocus, so this does not re-enable Save.
                    txeCEP.Mask = "#####-###"
                    .EndCEP = CRLib80.CRBiblioteca.GetTextBoxValue(txeCEP)
                    .Telefone = txTel.Text
                    .Fax = txFax.Text

                    'CHAMA o método de salvamento do objeto
                    .Salva(lfModoEdicao)

                    'Análise de retorno sempre
                    If .Retorno <> 0 Then
                        If .Retorno > 2 Then oErr.CR_Msg(.Retorno, 16, "Salva")
                        GoTo TrataFim
                    Else
                        'Grava log de auditoria
                        oAudit.CR_Registra("Dados de Local/" & stBar.Panels(3).Text & "/local:" & stBar.Panels(1).Text)
                        stBar.Panels(3).Text = "Alteração" 'Carrega coluna do statusbar com indicação do estado da tela
                        lfModoEdicao = 0                   'Indica que está alterando o registro
                    End If

                End With

                'Desabilita os botões
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancela, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)

            Case "CANCELA" 'Oculta ou fecha a tela
                'Se estiver no modo de edição
                If lfModoEdicao = 1 Then

                    'Zero a variável que indica que está em edição
                    lfModoEdicao = 0

                    'Fecha tela
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub

                Else 'No modo de consulta

                    'Desabilita os botões
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancela, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)

                    ' This reloads from the database and discards anything typed.
                    sMostraTela(0)
                    lfModoEdicao = 0

                End If


        End Select

TrataFim:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume TrataFim
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        'ATRIBUI a proc de help esta procedure para teste de existencia de True Exe
        Call setaHelpContextID(Me)

        Icon = FMDI.Icon

        'Centraliza form
        Top = (VisualBasic6_Support.Screen6.Height - Height) / 2
        Left = (VisualBasic6_Support.Screen6.Width - Width) / 2

        'Mostra a barra de titulo os objetos da tela ?
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0002000") 'TBrOnlySaveEscape

        stBar_Control.Width = Width / 15 - 1

        'Carrega coluna do statusbar com indicação do estado da tela
        stBar.Panels(1).Text = T_TRN.T_locCodLocal
        stBar.Panels(2).Text = T_TRN.T_locDenominacao

        'Recupera nível de acesso do usuário ao cadastro de locais
        lsUsrPrivInd = T_TRN.T_Priv.CadLocais

        'Atribui a conexão à classe de dados
        oDadoLoc.BD = HSIS.BDConexao

        ' Panel 1 must be filled before this call because sMostraTela takes the key from it.
        Call sMostraTela(0)

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.tbSalva) Then
            ' Answering yes cancels the close and runs the save, so the form stays open. Answering
            ' no closes without saving.
            If oErr.CR_Msg(1, 36, "Dados do Local") = vbYes Then
                Cancel = -1
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbSalva)
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    Private Sub sMostraTela(ByVal pOper As Short)

        On Error GoTo TrataErro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'Processa de acordo com a opção
        Select Case pOper
            Case 2
                lfLoading = -1
                lfLoadMask = -1
                'Limpa a tela preparando para a inclusão
                txProp.Text = "" 'Limpa text na confunção de mexer no form loading nao vai marcar o estado de alterado
                txRua.Text = ""
                txNro.Text = ""
                txCompl.Text = ""
                txBairro.Text = ""
                txMunic.Text = ""
                txUF.Text = ""
                txTel.Text = ""
                txFax.Text = ""
                txeCEP.Text = ""
                lfLoading = 0
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
        End Select

        'Alimenta propriedadas da classe de dados com dados na tela
        With oDadoLoc

            .CodLocal = stBar.Panels(1).Text 'Recupera chave do registro edição/inlcusão

            'Chama rotina de montagem do conjunto de registros
            .MontaSet()

            'TESTA SE executou com falha
            If .Retorno <> 0 Then
                stBar.Panels(3).Text = "Inclusão" 'Carrega coluna do statusbar com indicação do estado da tela
                lfModoEdicao = 1
            Else
                ' Both flags are raised before any field is set, so the Change events below do not
                ' enable Save during the load.
                lfLoading = -1
                lfLoadMask = -1
                stBar.Panels(3).Text = "Alteração" 'Carrega coluna do statusbar com indicação do estado da tela
                lfModoEdicao = 0
                txProp.Text = .Proprietario
                txRua.Text = .EndRua
                txNro.Text = .EndNumero
                txCompl.Text = .EndComplem
                txBairro.Text = .EndBairro
                txMunic.Text = .EndMunicipio
                txUF.Text = .EndEstado
                ' The mask is cleared before the formatted text is assigned, and the "00000-000"
                ' format restores leading zeros. For example, a stored 1234567 shows as 01234-567.
                txeCEP.Mask = ""
                txeCEP.Text = VBLibrary.VB6Methods.Format6(.EndCEP, "00000-000", 0, 0)
                txTel.Text = .Telefone
                txFax.Text = .Fax
            End If

        End With

        lfLoading = 0
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:

        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da tela")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status Then
            ' Filling txUF here fires its Change event, which enables Save.
            Me.txUF.Text = PL1.Retorno1 'Retorno do objeto
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        'Trata erro ocorrido com o PL
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Each field's Change enables Save only outside a load. txeCEP uses lfLoadMask instead.
    ''' </summary>
    Private Sub txBairro_Change() Handles txBairro.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub

    Private Sub txCompl_Change() Handles txCompl.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub

    Private Sub txeCEP_Change() Handles txeCEP.Change

        'Somente habilita os botões SE FOI CLICADO
        'Desta forma RESOLVE o problema da alteração disparada pela carga da mask
        If lfLoadMask = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If

    End Sub

    Private Sub txeCEP_GotFocus() Handles txeCEP.GotFocus
        ' The mask is changed before the flag is cleared. Swapping the order would let the Change
        ' raised by the new mask enable Save on mere focus.
        txeCEP.Mask = "#####-###" 'Altera mask
        lfLoadMask = 0
    End Sub

    Private Sub txeCEP_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeCEP.KeyDown

        'Se enter então busca pelo CEP
        If KeyCode = Keys.Return Then
            ' The fields are overwritten only when the lookup returns true. Their Change events
            ' then enable Save.
            If CR_f77BuscaLogradouro(txRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(txeCEP), I_LogrCep) Then
                txRua.Text = I_LogrCep.NoLogr
                txBairro.Text = I_LogrCep.Bairro
                txMunic.Text = I_LogrCep.Cidade
                txUF.Text = I_LogrCep.UnidFed
            End If
        End If

    End Sub

    Private Sub txeCEP_LostFocus() Handles txeCEP.LostFocus
        ' After leaving the box, programmatic changes to CEP, such as the mask set on save, no
        ' longer mark the screen as changed.
        lfLoadMask = -1
    End Sub

    Private Sub txFax_Change() Handles txFax.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub

    Private Sub txMunic_Change() Handles txMunic.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub

    Private Sub txNro_Change() Handles txNro.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub

    Private Sub txProp_Change() Handles txProp.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub

    Private Sub txRua_Change() Handles txRua.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub

    Private Sub txTel_Change() Handles txTel.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub

    Private Sub txUF_Change() Handles txUF.Change
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub


End Class
