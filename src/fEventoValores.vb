''' <summary>
''' Maintains the revenue and expense entries of one event. It shows them in a four-column grid,
''' with totals for revenue, expense and balance, the participant count and each participant's share
''' of the expenses. The event code is copied from global T_eve* values into the first status-bar
''' panel, and every operation re-reads it from there before setting the keys on the shared
''' oCustoEve object. Handlers check privileges, open the modal fEventoValorEdita form, pass data
''' through global T_tce*, T_ModoOperacao and T_Retorno values, then save or delete through
''' oCustoEve and reload with sMontaGrid.
''' </summary>
Friend Class fEventoValores
    Inherits VBLibrary.VB6Form
    Private lfPrimVez As Short
    Private lsCdCurso As String = ""
    Private lsCdLocal As String = ""
    ''' <summary>
    ''' Apportionment mode handed to ApuraRecDesp: 0, 1 or 2, chosen in Form_Load from T_Opcoes.
    ''' </summary>
    Private liModoApura As Short
    Private liNroLancSel As Short
    ''' <summary>
    ''' Participant count, used for the share-per-participant label. It is refreshed only in
    ''' Form_Load and after automatic apportionment, not after include or delete.
    ''' </summary>
    Private NroPartic As Short
    ''' <summary>
    ''' One data object serves every query and save on this form. Its properties keep the last
    ''' values set, so each caller sets the key fields again before acting on it.
    ''' </summary>
    Private oCustoEve As New oCustosEvento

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

    Private Sub cmdApura_Click() Handles cmdApura.Click

        ' Nothing changes unless the user answers Yes to the confirmation message.
        If oErr.CR_Msg(420, 292, "Apuração Automática de Custos") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        With oCustoEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = stBar.Panels(1).Text
            ' After the automatic run the participant count is read again, because the rateio
            ' label divides expenses by it.
            .ApuraRecDesp(liModoApura)
            T_eveAlterouCusto = True
            NroPartic = .NroParticipantes()
        End With
        sMontaGrid()
    End Sub

    ''' <summary>
    ''' Deletes the entry numbered T_tceNroLanc, which is the last number a grid click or edit
    ''' stored there, not liNroLancSel.
    ''' </summary>
    Private Sub cmdExclui_Click()
        'Valores do Evento/Exclui
        If Not CR_f76ChecaUsrPriv(T_Priv.TrAgenda, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub

        If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
            'Sem Exclusão
            Exit Sub
        End If
        ' Errors are ignored from here on, so a failed delete simply leaves the grid as it was.
        On Error Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With oCustoEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = stBar.Panels(1).Text
            .NroLancamento = T_tceNroLanc
            .Exclui()
            ' The audit record, the cost-changed flag and the grid reload happen only when Exclui
            ' reports Retorno 0.
            If .Retorno = 0 Then
                oAudit.CR_Registra("Valores do Evento/Exclui/Evento:" & stBar.Panels(1).Text)
                T_eveAlterouCusto = True
                sMontaGrid()
            End If
        End With
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Inclusion flow: get the next entry number, let the modal editor fill the T_tce* globals,
    ''' then save them as a new entry.
    ''' </summary>
    Private Sub cmdInclui_Click()
        'Valores do Evento/Inclui
        If Not CR_f76ChecaUsrPriv(T_Priv.TrAgenda, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error GoTo L1
        ' Mode 1 tells the editor this is a new entry; the edit paths set 0.
        T_ModoOperacao = 1
        With oCustoEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = stBar.Panels(1).Text
            ' The number is reserved in T_tceNroLanc before the editor opens, so the editor and
            ' the later save both use the same value.
            T_tceNroLanc = .ProxNroLanc()
            fEventoValorEdita.Show(1, Nothing)
            VBLibrary.VB6Methods.DoEvents6()
            ' Only when the dialog leaves T_Retorno true is anything saved; otherwise the form
            ' returns to the pointer reset at L0.
            If T_Retorno Then
                With oCustoEve
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_eveCodCurso
                    .CodEvento = stBar.Panels(1).Text
                    .NroLancamento = T_tceNroLanc
                    .DataLancamento = ""
                    .TipoLancamento = T_tceTipoLanc
                    .Descricao = T_tceDescr
                    .Valor = T_tceValor
                    .Salva(1)
                    ' Retorno above 2 is shown as a message. Retorno 1 or 2 passes silently and
                    ' leaves the grid as it is. Only 0 records the audit entry and reloads.
                    If .Retorno > 2 Then
                        'erro(s) grave(s)
                        oErr.CR_Msg(.Retorno, 16, "Inclusão")
                    Else
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Valores do Evento/Inclui/Evento:" & stBar.Panels(1).Text)
                            T_eveAlterouCusto = True
                            sMontaGrid()
                        End If
                    End If
                End With
            End If
        End With
L0:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Any runtime error in the flow is reported, then control resumes at L0 so the hourglass pointer
' is always reset.
L1:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Inclusão")
        Resume L0
    End Sub

    Private Sub cmdOK_Click()
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' The toolbar's button key selects the action. Every branch that does not exit early falls
    ''' through to L5, which restores the default pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L6
        Select Case button.Key
            Case "SAI"
                'Valores do Evento/Sair
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            ' This branch repeats cmdInclui_Click step by step; a change to one should be made to
            ' both.
            Case "INCLUI"
                'Valores do Evento/Inclui
                If Not CR_f76ChecaUsrPriv(T_Priv.TrAgenda, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                T_ModoOperacao = 1
                With oCustoEve
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_eveCodCurso
                    .CodEvento = stBar.Panels(1).Text
                    T_tceNroLanc = .ProxNroLanc()
                    fEventoValorEdita.Show(1, Nothing)
                    VBLibrary.VB6Methods.DoEvents6()
                    If T_Retorno Then
                        With oCustoEve
                            .CodEmpresa = P_EmpCurso
                            .CodCurso = T_eveCodCurso
                            .CodEvento = stBar.Panels(1).Text
                            .NroLancamento = T_tceNroLanc
                            .DataLancamento = ""
                            .TipoLancamento = T_tceTipoLanc
                            .Descricao = T_tceDescr
                            .Valor = T_tceValor
                            .Salva(1)
                            If .Retorno > 2 Then
                                'erro(s) grave(s)
                                oErr.CR_Msg(.Retorno, 16, "Inclusão")
                            Else
                                If .Retorno = 0 Then
                                    oAudit.CR_Registra("Valores do Evento/Inclui/Evento:" & stBar.Panels(1).Text)
                                    T_eveAlterouCusto = True
                                    sMontaGrid()
                                End If
                            End If
                        End With
                    End If
                End With
            ' Editing reads the selected row's four cells into the T_tce* globals, because the
            ' editor takes its starting values from them.
            Case "EDITA"
                'Valores do Evento/Edita
                If Not CR_f76ChecaUsrPriv(T_Priv.TrAgenda, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub

                With Grid1
                    .Col = 0 ' NroLanc
                    ' A blank first cell means the click landed on an empty row, so Edit is
                    ' disabled and Cancel resets the toolbar.
                    If .Text = "" Then
                        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnEdita, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Desabilitado)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnCancela)
                        Exit Sub
                    Else
                        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                        ' CShort and CDbl throw on text that is not numeric; such an error goes to
                        ' the L6 handler.
                        T_tceNroLanc = CShort(.Text)
                        .Col = 1 ' Tipo
                        T_tceTipoLanc = .Text
                        .Col = 2 ' Descr
                        T_tceDescr = .Text
                        .Col = 3 ' Valor
                        T_tceValor = CDbl(.Text)
                        T_ModoOperacao = 0
                        fEventoValorEdita.Show(1, Nothing)
                        VBLibrary.VB6Methods.DoEvents6()
                        If T_Retorno Then
                            With oCustoEve
                                .CodEmpresa = P_EmpCurso
                                ' Only the company and event keys are set for the update; CodCurso
                                ' keeps whatever value the object last held.
                                .CodEvento = stBar.Panels(1).Text
                                .NroLancamento = T_tceNroLanc
                                .TipoLancamento = T_tceTipoLanc
                                .Descricao = T_tceDescr
                                .Valor = T_tceValor
                                .Salva(2)
                                If .Retorno > 2 Then
                                    'erro(s) grave(s)
                                    oErr.CR_Msg(.Retorno, 16, "Salva")
                                Else
                                    If .Retorno = 0 Then
                                        oAudit.CR_Registra("Valores do Evento/Edita/Evento:" & stBar.Panels(1).Text)
                                        sMontaGrid()
                                    End If
                                End If
                            End With
                        End If
                        ' Whatever the dialog result, clicking Cancel returns the toolbar to its
                        ' idle state.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnCancela)
                    End If
                End With
            ' Unlike cmdExclui_Click, this branch deletes liNroLancSel, the entry last chosen by a
            ' single grid click.
            Case "EXCLUI"
                'Valores do Evento/Exclui
                If Not CR_f76ChecaUsrPriv(T_Priv.TrAgenda, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub

                If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                    'Sem Exclusão
                    Exit Sub
                End If
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oCustoEve
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_eveCodCurso
                    .CodEvento = stBar.Panels(1).Text
                    ' liNroLancSel holds the entry picked by the last grid click.
                    .NroLancamento = liNroLancSel
                    .Exclui()
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Valores do Evento/Exclui/Evento:" & stBar.Panels(1).Text)
                        T_eveAlterouCusto = True
                        sMontaGrid()
                    End If
                End With
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnCancela)
            ' Idle state: Edit, Cancel and Delete are disabled and only Exit stays enabled, until
            ' a grid click enables them again.
            Case "CANCELA"
                'Valores do Evento/Cancela
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnEdita, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Desabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnCancela, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Desabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnExclui, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Desabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnSai, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Habilitado)

        End Select
L5:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Errors are displayed, then control resumes at L5 so the pointer is reset.
L6:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L5
    End Sub

    ''' <summary>
    ''' The order matters: the connection and status-bar event code must be set before the
    ''' participant count and sMontaGrid query oCustoEve.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Icon = FMDI.Icon
        ' Centres the form on the MDITrein parent window.
        Top = (MDITrein.Height - Height) / 2
        Left = (MDITrein.Width - Width) / 2
        stBar_Control.Width = CInt(Width / 15 - 1)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        ' For this custom ID the captions are replaced with agenda wording; the behaviour does not
        ' change.
        If HSIS.CustomID = "CST0068" Then
            Caption = "Agenda"
            lblTit.Caption = "Receitas e Despesas da Agenda"
            lblTitDesc.Caption = "Registro das receitas e despesas da agenda."
        End If
        With oCustoEve
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            ' From here on the event code is read back from this panel by every handler, so the
            ' panel acts as the form's event key.
            stBar.Panels(1).Text = T_eveCodEvento
            stBar.Panels(2).Text = T_eveTitulo
            lsCdCurso = T_eveCodCurso
            lsCdLocal = T_locCodLocal
            lblRec.Caption = ""
            lblDesp.Caption = ""
            lblSaldo.Caption = ""
            lblNPart.Caption = ""
            lblRateio.Caption = ""
        End With
        ' Initial row count follows the grid height. sMontaGrid recomputes it with a slightly
        ' different divisor.
        Grid1.Rows = CInt(Grid1.Height / 230)
        Grid1.Cols = 4
        Grid1.ColWidth(0) = 850
        Grid1.ColWidth(1) = 550
        Grid1.ColWidth(2) = 4650
        Grid1.ColWidth(3) = 1200
        Grid1.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        Grid1.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        Grid1.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        Grid1.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        ' Row 0 is the header row. Data rows start at 1 in sMontaGrid.
        Grid1.Row = 0
        Grid1.Col = 0
        Grid1.Text = "Conta"
        Grid1.Col = 1
        Grid1.Text = "Tipo"
        Grid1.Col = 2
        Grid1.Text = "Descrição"
        Grid1.Col = 3
        Grid1.Text = "Valor"
        ' Mode is 0 when courses are not per discipline, 1 when AlocaInstrEvento is 1, and 2 for
        ' any other value.
        If T_Opcoes.CursoPorDisciplina Then
            If T_Opcoes.AlocaInstrEvento = 1 Then liModoApura = 1 Else liModoApura = 2
        Else
            liModoApura = 0
        End If
        With oCustoEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = stBar.Panels(1).Text
            NroPartic = .NroParticipantes()
        End With
        sMontaGrid()
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' A single click selects an entry. It stores its number for Delete and decides whether Edit is
    ''' allowed.
    ''' </summary>
    Private Sub Grid1_Click() Handles Grid1.Click
        With Grid1
            .Col = 0 ' NroLanc
            If .Text = "" Then
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnEdita, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Desabilitado)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnCancela)
            Else
                ' CShort fails on text that is not numeric; this handler has no error trap.
                T_tceNroLanc = CShort(.Text)
                liNroLancSel = T_tceNroLanc
                ' Entries numbered 1 and 2 cannot be edited; for example, clicking entry 2
                ' disables Edit, while clicking entry 3 enables it.
                If T_tceNroLanc > 2 Then
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnEdita, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Habilitado)
                Else
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnEdita, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Desabilitado)
                End If
                ' Any entry picked can be deleted (nothing else enables Delete).
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnExclui, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Habilitado)
            End If
        End With
    End Sub

    ''' <summary>
    ''' A double-click edits the row directly, with the same steps as the toolbar's EDITA branch.
    ''' </summary>
    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        With Grid1
            'Valores do Evento/Edita
            If Not CR_f76ChecaUsrPriv(T_Priv.TrAgenda, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
            .Col = 0 ' NroLanc
            If .Text = "" Then
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnEdita, CRToolBar80.crEnumTBBotaoStatus.crToolBarbtnStatus_Desabilitado)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnCancela)
            Else
                ' Entries 1 and 2 are left untouched, matching the Edit button rule in
                ' Grid1_Click.
                If CShort(.Text) <= 2 Then Exit Sub
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                T_tceNroLanc = CShort(.Text)
                .Col = 1 ' Tipo
                T_tceTipoLanc = .Text
                .Col = 2 ' Descr
                T_tceDescr = .Text
                .Col = 3 ' Valor
                T_tceValor = CDbl(.Text)
                T_ModoOperacao = 0
                fEventoValorEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                If T_Retorno Then
                    ' The error trap is set only for the save; an error before this point is not
                    ' caught here.
                    On Error GoTo L0
                    With oCustoEve
                        .CodEmpresa = P_EmpCurso
                        .CodEvento = stBar.Panels(1).Text
                        .NroLancamento = T_tceNroLanc
                        .TipoLancamento = T_tceTipoLanc
                        .Descricao = T_tceDescr
                        .Valor = T_tceValor
                        .Salva(2)
                        If .Retorno > 2 Then
                            'erro(s) grave(s)
                            oErr.CR_Msg(.Retorno, 16, "Salva")
                        Else
                            If .Retorno = 0 Then
                                oAudit.CR_Registra("Valores do Evento/Edita/Evento:" & stBar.Panels(1).Text)
                                sMontaGrid()
                            End If
                        End If
                    End With
                End If
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crToolBarbtnCancela)
            End If
        End With
        Exit Sub
' The handler reports the error and resets the pointer, but it does not click Cancel, so the
' toolbar keeps its current state.
L0:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Rebuilds the grid and the total labels from the event's entries in oCustoEve, which MontaSet
    ''' and LeProximo walk one record at a time.
    ''' </summary>
    Private Sub sMontaGrid()
        On Error GoTo L1
        Dim liNew As Short
        Dim ldbReceitas As Double
        Dim ldbDespesas As Double
        Dim ldbSaldo As Double
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With Grid1
            ' Shrinking to one row first discards every old data row, so entries from the previous
            ' load cannot remain below the new list.
            .Rows = 1
            .Rows = CInt(.Height / 235)
        End With

        With oCustoEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = stBar.Panels(1).Text
            .MontaSet()

            ' When MontaSet returns nonzero, the grid stays empty and the totals labels are
            ' cleared. On first load they stay blank, as cleared in Form_Load.
            If .Retorno = 0 Then
                liNew = 1
                ldbReceitas = 0
                ldbDespesas = 0
                ldbSaldo = 0
                ' Each pass writes the current record into row liNew. LeProximo then moves on
                ' until Retorno becomes nonzero at the end of the set.
                Do While .Retorno = 0
                    With Grid1
                        .Row = liNew
                        .Col = 0 ' NroLanc
                        .Text = CStr(oCustoEve.NroLancamento)
                        .Col = 1 ' Tipo
                        .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                        .Text = oCustoEve.TipoLancamento
                        .Col = 2 ' Descr
                        .Text = oCustoEve.Descricao
                        .Col = 3 ' Valor
                        .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                        .Text = VBLibrary.VB6Methods.Format6(oCustoEve.Valor, "#,##0.00", 0, 0)
                        ' Only type "D" counts as expense; every other type, blank included, is
                        ' added to revenue.
                        If oCustoEve.TipoLancamento = "D" Then
                            ldbDespesas = ldbDespesas + oCustoEve.Valor
                        Else
                            ldbReceitas = ldbReceitas + oCustoEve.Valor
                        End If
                        liNew = liNew + 1
                        ' The grid grows by one row whenever the next row would pass the last one.
                        ' With 10 rows, writing row 9 makes liNew 10, so Rows becomes 11 and a
                        ' blank row always follows the last entry.
                        If liNew > .Rows - 1 Then
                            .Rows = liNew + 1
                        End If
                        oCustoEve.LeProximo()
                    End With
                Loop
                ' Example: revenue 1,500.00 and expense 900.00 give a balance of 600.00, shown in
                ' blue; a negative balance is shown in red.
                ldbSaldo = ldbReceitas - ldbDespesas
                lblRec.Caption = VBLibrary.VB6Methods.Format6(ldbReceitas, "#,##0.00", 0, 0)
                lblDesp.Caption = VBLibrary.VB6Methods.Format6(ldbDespesas, "#,##0.00", 0, 0)
                lblSaldo.Caption = VBLibrary.VB6Methods.Format6(ldbSaldo, "#,##0.00", 0, 0)
                If ldbSaldo < 0 Then
                    lblSaldo.ForeColor = System.Drawing.Color.Red
                Else
                    lblSaldo.ForeColor = VBLibrary.VB6Support.FromOleColor6(RGB(0, 0, 255))
                End If
                lblNPart.Caption = CStr(NroPartic)
                ' The share is expenses divided by participants, for example 900.00 / 30 = 30.00.
                ' With zero participants the label is left blank, so there is no division by zero.
                If NroPartic > 0 Then
                    lblRateio.Caption = VBLibrary.VB6Methods.Format6(ldbDespesas / NroPartic, "#,##0.00", 0, 0)
                Else
                    lblRateio.Caption = ""
                End If
            Else
                lblRec.Caption = ""
                lblDesp.Caption = ""
                lblSaldo.Caption = ""
                lblNPart.Caption = ""
                lblRateio.Caption = ""
            End If

        End With
L0:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Errors from the query or the formatting are reported, then control resumes at L0 to reset the
' pointer. Rows filled before the error stay in the grid.
L1:
        liNew = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume L0
    End Sub
End Class
