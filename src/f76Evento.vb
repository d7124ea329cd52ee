Option Strict Off
Option Explicit On

Friend Class f76Evento
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' The same object serves the search, delete and status change, so each use sets the company,
    ''' course and event again.
    ''' </summary>
    Private oEvento As New o76TrnEventos
    Private oCurso As New o76TrnCursos
    'Privilegios do usuario logado para este programa
    Private lsUsrPrivInd As String = ""
    Private iOrdem As Short
    Private fLoading As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrdem_002, optOrdem_001, optOrdem_000})
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub chkHabilitados_Click() Handles chkHabilitados.Click
        ' No search while the form is loading.
        If Not fLoading Then
            Call sBuscaEventos()
        End If
    End Sub

    Private Sub cmdInstrut_Click() Handles cmdInstrut.Click

        'Passa as informacoes para form de edicao
        T_TRN.T_eveUsrPriv = lsUsrPrivInd

        ' Modal, so T_Retorno read below is the result of this dialog.
        f76EventoInstrutores.Show(1)
        Refresh()

        'Guarda o codigo do evento antes de limpar a toolbar
        Dim sCodEvento As String = T_TRN.T_eveCodEvento

        'Retorna a toolbar pre-padrao
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBClear)

        'Verifica o retorno do form
        If T_TRN.T_Retorno Then
            ' After a change in the instructors dialog, the event goes back to the default status
            ' before the grid is reloaded.
            With oEvento
                .CodEmpresa = CR77Lib.P_EmpCurso
                .CodCurso = txCdCurso.Text
                .CodEvento = sCodEvento

                'Busca o evento para alterar a situacao
                Call .AlteraSituacao(T_TRN.T_Opcoes.SitDefaultEvento)
            End With
            Call sBuscaEventos()
        End If
    End Sub
    Private Sub cmdPlist_Click(ByRef Index As Short)

        ' The pointer is restored in PL1_Change or PL1_TrapError, not here.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'Devera ser chamado antes do Ativa
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickList_Padrao

        'Atribui o Titulo para a PickList.
        PL1.Titulo = "Cursos"

        'Atribui os campos que retornaram.
        PL1.Campo1 = "crsCodCurso"
        PL1.Campo2 = "crsTituloCurso"

        'Atribui a Clausula FROM
        PL1.Sql = "TRN_CURSO WHERE crsCodEmpresa='" & CR77Lib.P_EmpCurso & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"

        'Atribui clausula de ordenacao caso clique no campo
        PL1.SqlOrdCod = "ORDER BY crsCodCurso ASC"
        PL1.SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"
        'Ativa a pick-list.
        PL1.Ativa()

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo trata_erro

        Select Case button.Key
            Case "SAI"

                ' Exit Sub skips saida because the form has been unloaded.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                'Privilegio para inclusao
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_EDICAO, 0) Then Exit Sub

                ' A course is required before an event can be added.
                If Trim(txCdCurso.Text) = "" Then
                    Call oErr.CR_Msg(407, 16, "Crítica")
                    cmdPlist(2).SetFocus()
                    Exit Sub
                End If

                'Passa p/ a funcao o modo de operacao (Inclusao)
                T_TRN.T_ModoOperacao = 1

                'Define a barra de botoes para a tela de edicao
                CRTBAR1.CR_SetBarra("2020202")

                'Chama a tela de edicao
                f76EventoEdita.Show(1)

                'Verifica o retorno do form
                If T_TRN.T_Retorno Then Call sBuscaEventos()

            Case "EXCLUI"

                'Privilegio para exclusao
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_EXCLUSAO, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Both prompts must be accepted; Exit Select still reaches saida, which restores
                ' the pointer set above.
                If VBLibrary.VB6Methods.MsgBox6("Todas as referências a este Evento serão excluídas! Continua?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.No Then Exit Select
                'Pede a confirmacao p/ exclusao
                If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Select

                'Instancia o objeto a partir da classe VB
                With oEvento
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodCurso = txCdCurso.Text
                    ' The event deleted is the one last stored in T_eveCodEvento by a grid click.
                    .CodEvento = T_TRN.T_eveCodEvento

                    'Exclui o registro.
                    Call .Exclui()

                    'Zera a grid para nova selecao
                    If .Retorno = 0 Then
                        Call sBuscaEventos()
                    End If
                End With

            Case "EDITA"

                'Verifica se existe algum dado selecionado na grid
                With grEvento
                    'Posiciona na coluna 0 para buscar o Codigo do Evento
                    .Col = 0
                    ' Rows without a code are the blank rows added for the grid's height.
                    If .Text = "" Then
                        'Clica o botao de cancela por hora
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBClear)
                        Exit Sub
                    End If
                End With

                'Privilegio para edicao
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_EDICAO, 0) Then
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBClear)
                    Exit Sub
                End If

                ' Both values are filled only by a click on a row with a code.
                If T_TRN.T_eveCodEvento <> "" And T_TRN.T_eveTitulo <> "" Then

                    'Define a barra de botoes para a tela de edicao
                    CRTBAR1.CR_SetBarra("2020201")

                    'Passa p/ a funcao o modo de operacao (Edicao)
                    T_TRN.T_ModoOperacao = 0

                    'Chama a tela de edicao
                    f76EventoEdita.Show(1)

                    'Verifica o retorno do form
                    If T_TRN.T_Retorno Then Call sBuscaEventos()
                End If

            Case "CANCELA"
                cmdInstrut.Enabled = False
                CRTBAR1.CR_SetBarra("1020201")
                ' Clearing the code stops EDITA from opening the editor until a row is clicked
                ' again.
                T_TRN.T_eveCodEvento = ""

            Case "IMPRIME"

                'Privilegio para impressão
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_IMPRESSAO, 0) Then Exit Sub
                ' Opened modeless, so nothing is reloaded after printing; the other dialogs are
                ' opened modal so T_Retorno can be read right after them.
                f76EventoImprime.Show(0)

        End Select

saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume saida

    End Sub
    Private Sub Form_Load() Handles MyBase.Load

        'Habilita o Help no Form
        setaHelpContextID(Me)

        'Atualiza os privilegio para as rotinas de Treinamento
        lsUsrPrivInd = T_TRN.T_Priv.TrAgenda

        Me.Top = 45
        Me.Left = 45

        'Altera o Titlebar e o PictureBox com os dados da Access
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        'personalizacao de label no slide para 'custom' CST0068
        If HSIS.CustomID = "CST0068" Then
            ' A doubled ampersand shows one literal ampersand instead of marking an access key.
            lblTitulo.Caption = "Cadastro de Agendas"
            lblTituloDesc.Caption = "Cadastro de Agendas de Treinamento programados para a Ação de T&&D selecionado."
            lblTitCurso.Caption = "Ação de T&&D"
        End If

        CRTBAR1.CR_SetBarra("1020201")

        ' Must be set before optOrdem(1).Value below, so the handlers it triggers do not search
        ' before oEvento is connected or a course is chosen.
        fLoading = True

        'Limpa o Label
        lblCurso.Caption = ""

        'Marca o tipo de busca pela descricao dos cursos
        optOrdem(1).Value = True

        'Conecta o picklist ao banco
        With Me.PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
        End With

        'Conecta o objeto ao BD
        With oEvento
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .CdCustom = HSIS.CustomID
        End With
        With oCurso
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        'Define as colunas e as linhas da grid
        With grEvento
            .Cols = 6

            ' The grid starts with as many rows as fit its height at 230 per row; for example, a
            ' height of 4600 gives 20 rows, the header row included.
            .Rows = .Height / 230

            .Row = 0

            'Coluna 0 = Codigo do Evento
            .Col = 0
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Centralizado
            .ColWidth(0) = 950

            If HSIS.CustomID = "CST0068" Then
                .Text = "Agenda"
            Else
                .Text = "Evento"
            End If

            'Coluna 1 = Denominacao
            .Col = 1
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Centralizado
            .ColWidth(1) = 5300
            .Text = "Denominação"

            'Coluna 2 = Data Inicio
            .Col = 2
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Centralizado
            .ColWidth(2) = 1215
            .Text = "Início"

            'Coluna 3 = Data Termino
            .Col = 3
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Centralizado
            .ColWidth(3) = 1215
            .Text = "Fim"

            'Coluna 4 = Situacao
            .Col = 4
            .FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Centralizado
            .ColWidth(4) = 1300
            .Text = "Situação"

            'Coluna 5 = Data de Vencimento
            .Col = 5
            .FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Centralizado
            .ColWidth(5) = 1215
            .Text = "Vencimento"

            ' Only a warning; the form still loads without the due date column.
            If Not oModObj.CR_f77ExisteColunaTabela("TRN_EVENTO", "eveDataVencimento") Then
                VBLibrary.VB6Methods.MsgBox6("Por favor, execute o serviço de atualização 784", MsgBoxStyle.Critical, "Crítica")
            End If

        End With

        fLoading = False

    End Sub
    Private Sub sBuscaEventos()

        'Busca os eventos de treinamento
        '
        Dim wNumLinha As Short

        On Error GoTo trata_erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'Apaga os dados da grid
        grEvento.Rows = 1
        ' Dropping to one row first discards the old data rows, so the grid is refilled empty to
        ' its height before loading.
        grEvento.Rows = (grEvento.Height / 230)

        'Instancia o objeto a partir da classe VB
        With oEvento
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = txCdCurso.Text
            If chkHabilitados.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                ' Situacao is both the filter sent to MontaSet and the status of each record read
                ' below, so it must be set again before every MontaSet. The value 9 is sent when
                ' only enabled events are shown, 0 otherwise.
                .Situacao = 9
            Else
                .Situacao = 0
            End If
            .TotalSet = True
            .OrdemSet = iOrdem
            Call .MontaSet()

            'Carrega os dados no grid
            wNumLinha = 1
            Do While .Retorno = 0

                'Linha no GRID
                grEvento.Row = wNumLinha

                'Coluna 0 - Codigo do Evento
                grEvento.Col = 0
                ' Set on every row although it applies to the whole column.
                grEvento.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grEvento.Text = .CodEvento

                'Coluna 1 - Titulo do Evento
                grEvento.Col = 1
                grEvento.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grEvento.Text = .TituloEvento

                'Coluna 2 - Data de Inicio
                grEvento.Col = 2
                grEvento.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grEvento.Text = VBLibrary.VB6Methods.Format6(.DataInicio, "dd/mm/yyyy", 0, 0)

                'Coluna 3 - Data de Termino
                grEvento.Col = 3
                grEvento.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grEvento.Text = VBLibrary.VB6Methods.Format6(.DataTermino, "dd/mm/yyyy", 0, 0)

                'Coluna 4 - Situacao do Evento
                grEvento.Col = 4
                grEvento.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                ' Any status other than 0, 1 or 2 is shown as cancelled.
                Select Case .Situacao
                    Case 0
                        grEvento.Text = "Desabilitado"
                    Case 1
                        grEvento.Text = "Habilitado"
                    Case 2
                        grEvento.Text = "Concluído"
                    Case Else
                        grEvento.Text = "Cancelado"
                End Select

                'Coluna 5 - Data de Vencimento
                grEvento.Col = 5
                grEvento.ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grEvento.Text = VBLibrary.VB6Methods.Format6(.DataVencimento, "dd/mm/yyyy", 0, 0)

                wNumLinha = wNumLinha + 1

                'Insere Nova Linha no Grid
                If wNumLinha > grEvento.Rows - 1 Then
                    ' Grows the grid by one row when the next record would fall past the last row,
                    ' so every record gets a row and one blank row is left after the last.
                    grEvento.Rows = wNumLinha + 1
                End If

                'Busca o proximo
                Call .LeProximo()
            Loop

        End With

saida:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

trata_erro:
        ' On error, loading stops and the rows already filled stay in the grid.
        wNumLinha = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Eventos")
        Resume saida

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        'O codigo abaixo é executado sempre ao fechar o form.
        On Error Resume Next

    End Sub
    Private Sub grEvento_Click() Handles grEvento.Click

        With grEvento
            'Recupera o Codigo e o Titulo do Evento selecionado
            .Col = 0
            If .Text = "" Then
                'Clica o botao de cancela por hora
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBClear)
                Exit Sub
            End If

            ' The code and title are kept in T_TRN, where the toolbar actions read them.
            T_TRN.T_eveCodEvento = grEvento.Text
            .Col = 1
            T_TRN.T_eveTitulo = grEvento.Text

            .Col = 0
            ' Extends the selection from column 0 to the last column.
            .ColSel = .Cols - 1

            cmdInstrut.Enabled = True

            CRTBAR1.CR_SetBarra("2110101")
        End With

    End Sub
    Private Sub grEvento_DblClick() Handles grEvento.DblClick

        With grEvento
            'Recupera o Codigo e o Titulo do Evento selecionado
            .Col = 0
            If .Text = "" Then
                'Clica o botao de cancela por hora
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBClear)
                Exit Sub
            End If
            'Privilegio para edicao
            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_EDICAO, 0) Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBClear)
                Exit Sub
            End If

            ' Read while still on column 0, before moving to the title.
            T_TRN.T_eveCodEvento = .Text
            .Col = 1
            T_TRN.T_eveTitulo = grEvento.Text

            'Seta barra para consulta
            CRTBAR1.CR_SetBarra("2020201")

            'Passa p/ a funcao o modo de operacao (Edicao)
            T_TRN.T_ModoOperacao = 0

            'Chama o form de edicao
            Call f76EventoEdita.Show(1)

            'Verifica o retorno do form
            If T_TRN.T_Retorno Then Call sBuscaEventos()

        End With

    End Sub
    Private Sub optOrdem_Click(ByRef Index As Short)

        ' iOrdem is the position in optOrdem of the checked button and is passed unchanged to
        ' OrdemSet.
        If optOrdem(0).Value Then
            iOrdem = 0
        ElseIf optOrdem(1).Value Then
            iOrdem = 1
        Else
            iOrdem = 2
        End If

        ' iOrdem is updated even while loading, so the order chosen in Form_Load applies to the
        ' first search.
        If Not fLoading Then Call sBuscaEventos()

    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status Then
            txCdCurso.Text = PL1.Retorno1
            ' The course code and name are kept in T_TRN next to the text box.
            T_TRN.T_eveCodCurso = txCdCurso.Text
            lblCurso.Caption = PL1.Retorno2
            T_TRN.T_eveNomeCurso = lblCurso.Caption
            Call sBuscaEventos()
        End If

        ' Restored even when the pick is cancelled.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    Private Sub txCdCurso_Change() Handles txCdCurso.Change

        ' An empty code clears the screen; any other text only re-enables the find button.
        If txCdCurso.Text = "" Then
            Call sLimpaTela()
        Else
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBFind, CRToolBar80.crEnumTBBotaoStatus.crEstadoPadrao)
        End If

    End Sub
    Private Sub sLimpaTela()

        lblCurso.Caption = ""

        cmdInstrut.Enabled = False

        CRTBAR1.CR_SetBarra("2020201")

        'Apaga os dados da grid
        grEvento.Rows = 1
        grEvento.Rows = (grEvento.Height / 230)

    End Sub
    Private Sub txCdCurso_GotFocus() Handles txCdCurso.GotFocus

        ' Entering the box clears the name and grid, so events are shown again only after Enter or
        ' a picklist choice.
        sLimpaTela()

    End Sub
    Private Sub txCdCurso_KeyPress(ByRef KeyAscii As Short) Handles txCdCurso.KeyPress

        If KeyAscii = 13 Then 'ENTER

            lblCurso.Caption = oTRNObj.TRN_fGetNomeCurso(txCdCurso.Text)

            ' An empty name means the course was not found.
            If lblCurso.Caption <> "" Then 'Se preencheu o Label é pq encontrou o curso

                T_TRN.T_eveCodCurso = txCdCurso.Text
                T_TRN.T_eveNomeCurso = lblCurso.Caption
                Call sBuscaEventos()

            Else

                Call oErr.CR_Msg(45, 16, "Seleção")

            End If

        End If

    End Sub
End Class
