' Shows the resources allocated to one course event and lets the user add, edit and delete them.
' Each action checks the user's privilege and then hands values to a modal dialog
' (fEventoRecursoEdita) through shared T_ globals. It then saves or deletes through the single
' data object oRecCrs, writes an audit entry and reloads the grid with sMontaGrid. For resources
' whose type is not "R", a second modal dialog (fRecursoMovimEdita) records a stock movement for
' the allocated or changed quantity. Grid1_Click must select a row first, because edit and delete
' read the resource key from globals that it and the grid fill.
Option Strict Off
Option Explicit On


Partial Friend Class fEventoRecursos
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Running cost total built by sMontaGrid; it is reset to 0 on every reload, so it always
    ''' matches the rows currently shown.
    ''' </summary>
    Private TotCusto As Single
    ''' <summary>
    ''' One data object shared by every action; each caller reassigns the key fields before calling
    ''' it. Form_Load assigns its connection and database type, so Form_Load must run before any
    ''' other use.
    ''' </summary>
    Private oRecCrs As New oRecEvento

    ''' <summary>
    ''' Deletes the resource whose code Grid1_Click last stored in T_recCodRecurso, after a
    ''' privilege check and a confirmation that must return 6.
    ''' </summary>
    Private Sub cmdExclui_Click()
        Dim iResp As Short

        If Not CR_f76ChecaUsrPriv((T_Priv.TrAgenda), crPrivEXCLUSAO, 0) Then Exit Sub

        If oErr.CR_Msg(12, 292, "Confirma Exclusão") = 6 Then

            ' The error handler is armed only after confirmation, so declining leaves the Sub
            ' without touching the cursor or the data object.
            On Error GoTo TrataErro

            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            With oRecCrs
                .CodEmpresa = P_EmpCurso
                .CodCurso = T_eveCodCurso
                .CodEvento = T_eveCodEvento
                .CodRecurso = T_recCodRecurso
                Call .Exclui()
                ' Retorno 0 means success; any other value skips the audit entry and the grid
                ' reload without a message.
                If .Retorno = 0 Then
                    '---------------------------------------------------------------------------
                    Call oAudit.CR_Registra("Recurso do Evento/Exclui:Curso-Evento-Recurso:" & CStr(T_eveCodCurso) & "-" & T_eveCodEvento & "-" & CStr(T_recCodRecurso))
                    '---------------------------------------------------------------------------
                    Call sMontaGrid()
                End If
            End With

' Common exit for success and error paths; it restores the cursor set to hourglass above.
SaiClick:
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub

TrataErro:
            ' CR_TrataErros decides the recovery: a result of 4 re-runs the failing statement
            ' through Resume, and any other result abandons the deletion.
            iResp = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exclusão")
            If iResp = 4 Then Resume
            GoTo SaiClick

        End If
    End Sub

    ''' <summary>
    ''' Adds a resource: the modal edit dialog runs in mode 1, and on confirmation the values it
    ''' leaves in the T_ globals are saved. A resource of type other than "R" also opens a stock
    ''' movement dialog.
    ''' </summary>
    Private Sub cmdInclui_Click()

        If Not CR_f76ChecaUsrPriv((T_Priv.TrAgenda), crPrivINCLUSAO, 0) Then Exit Sub

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo TrataErro

        ' Mode 1 is used for inclusion here; the edit paths set 0 before opening the same dialog.
        T_ModoOperacao = 1
        fEventoRecursoEdita.Show(1, Nothing)
        Call VBLibrary.VB6Methods.DoEvents6()
        ' The dialog reports confirmation through T_Retorno; when it is false nothing is saved and
        ' control goes straight to SaiClick.
        If T_Retorno Then
            With oRecCrs
                .CodEmpresa = P_EmpCurso
                .CodCurso = T_eveCodCurso
                .CodEvento = T_eveCodEvento
                .CodRecurso = T_recCodRecurso
                .Quantidade = T_tcrQuantUsada
                .FatorUtilizacao = T_tcrFatorUso

                ' BuscaChave runs before Salva(1); Salva takes 1 for inclusion and 2 for edits
                ' elsewhere in this form.
                .BuscaChave()
                Call .Salva(1)
                ' Return codes above 2 are shown using the code itself as the message number;
                ' codes 1 and 2 are neither reported nor audited.
                If .Retorno > 2 Then
                    Call oErr.CR_Msg(.Retorno, 16, "Inclusão")
                ElseIf .Retorno = 0 Then
                    '--------------------------------------------------------------------------
                    Call oAudit.CR_Registra("Recurso do Evento/Inclui:Curso-Evento-Recurso:" & CStr(T_eveCodCurso) & "-" & T_eveCodEvento & "-" & CStr(T_recCodRecurso))
                    '--------------------------------------------------------------------------
                    If T_recTipoRecurso = "R" Then
                        ' Type "R" resources only need the grid reloaded; every other type moves
                        ' stock for the full quantity used.
                        Call sMontaGrid()
                    Else
                        ' These globals preload fRecursoMovimEdita: movement type 1, the quantity
                        ' just allocated, the price T_tcrPreco and a document text naming course
                        ' and event.
                        T_ModoOperacao = 1
                        T_tmrTipoMov = 1
                        T_tmrQuantMov = T_tcrQuantUsada
                        T_tmrPrecoMov = T_tcrPreco
                        T_tmrDocumento = "Aloc.Curso/Evento " & CStr(T_eveCodCurso) & "/" & CStr(T_eveCodEvento)
                        T_tmrResponsavel = HSIS.UsrNome
                        T_tmrModoEdMov = -1
                        T_ModoOperacao = 1
                        ' The grid is reloaded after the movement dialog whatever T_Retorno it
                        ' leaves, because the allocation itself is already saved.
                        fRecursoMovimEdita.Show(1, Nothing)
                        Call sMontaGrid()
                    End If
                End If
            End With
        End If
SaiClick:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' Errors here are reported once with no retry, then the cursor is restored.
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Inclusão")
        GoTo SaiClick

    End Sub
    ''' <summary>
    ''' Closes the form; nothing is saved here.
    ''' </summary>
    Private Sub cmdOK_Click()
        Call VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' Toolbar dispatcher keyed by button.Key. INCLUI and EXCLUI repeat the logic of
    ''' cmdInclui_Click and cmdExclui_Click, EDITA repeats Grid1_DblClick, and CANCELA resets the
    ''' buttons.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Select Case button.Key
            Case "SAI"
                Call VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"

                If Not CR_f76ChecaUsrPriv((T_Priv.TrAgenda), crPrivINCLUSAO, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                T_ModoOperacao = 1
                fEventoRecursoEdita.Show(1, Nothing)
                Call VBLibrary.VB6Methods.DoEvents6()
                If T_Retorno Then
                    With oRecCrs
                        .CodEmpresa = P_EmpCurso
                        .CodCurso = T_eveCodCurso
                        .CodEvento = T_eveCodEvento
                        .CodRecurso = T_recCodRecurso
                        .Quantidade = T_tcrQuantUsada
                        .FatorUtilizacao = T_tcrFatorUso

                        .BuscaChave()
                        Call .Salva(1)
                        If .Retorno > 2 Then
                            Call oErr.CR_Msg(.Retorno, 16, "Inclusão")
                        ElseIf .Retorno = 0 Then
                            '--------------------------------------------------------------------------
                            Call oAudit.CR_Registra("Recurso do Evento/Inclui:Curso-Evento-Recurso:" & CStr(T_eveCodCurso) & "-" & T_eveCodEvento & "-" & CStr(T_recCodRecurso))
                            '--------------------------------------------------------------------------
                            If T_recTipoRecurso = "R" Then
                                Call sMontaGrid()
                            Else
                                T_ModoOperacao = 1
                                T_tmrTipoMov = 1
                                T_tmrQuantMov = T_tcrQuantUsada
                                T_tmrPrecoMov = T_tcrPreco
                                T_tmrDocumento = "Aloc.Curso/Evento " & CStr(T_eveCodCurso) & "/" & CStr(T_eveCodEvento)
                                T_tmrResponsavel = HSIS.UsrNome
                                T_tmrModoEdMov = -1
                                T_ModoOperacao = 1
                                fRecursoMovimEdita.Show(1, Nothing)
                                Call sMontaGrid()
                            End If
                        End If
                    End With
                End If

            ' Edits the row at Grid1's current Row, which is the row last clicked, since Row is
            ' not set here.
            Case "EDITA"

                ' Editing is allowed with the inclusion or the edit privilege, because the two
                ' flags are combined with Or.
                If Not CR_f76ChecaUsrPriv((T_Priv.TrAgenda), crPrivINCLUSAO Or crPrivEDICAO, 0) Then Exit Sub


                Grid1.Col = 0
                ' Padding rows created by sMontaGrid have an empty code cell; clicking one cancels
                ' instead of opening the dialog.
                If Grid1.Text = "" Then
                    CRTBAR1.CR_ClicaBotao(CR_tbCANCELA)
                    Exit Sub
                End If
                T_recCodRecurso = Grid1.Text
                Grid1.Col = 1
                T_recTipoRecurso = Grid1.Text
                Grid1.Col = 2
                T_recDenominacao = Grid1.Text
                Grid1.Col = 3
                ' Quantity and usage are copied as the grid's formatted text, such as "1,234.50";
                ' CDbl converts them back before saving.
                T_tcrQuantUsada = Grid1.Text
                Grid1.Col = 4
                T_tcrFatorUso = Grid1.Text

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Mode 0 opens the dialog for an existing record.
                T_ModoOperacao = 0
                fEventoRecursoEdita.Show(1, Nothing)

                If T_Retorno Then
                    With oRecCrs
                        .CodEmpresa = P_EmpCurso
                        .CodCurso = T_eveCodCurso
                        .CodEvento = T_eveCodEvento
                        .CodRecurso = T_recCodRecurso
                        .Quantidade = CDbl(T_tcrQuantUsada)
                        .FatorUtilizacao = CDbl(T_tcrFatorUso)

                        Call .BuscaChave()
                        ' Salva(2) updates the existing record located by BuscaChave.
                        Call .Salva(2)

                        If .Retorno = 0 Then
                            '-----------------------------------------------------------------------------------------
                            Call oAudit.CR_Registra("Recurso do Evento/Edita:Curso-Evento-Recurso:" & CStr(T_eveCodCurso) & "-" & T_eveCodEvento & "-" & CStr(T_recCodRecurso))
                            '-----------------------------------------------------------------------------------------
                            If T_recTipoRecurso <> "R" Then
                                ' A zero difference needs no stock movement, so the form goes
                                ' straight to the reload.
                                If T_tcrQuantDifer <> 0 Then
                                    T_ModoOperacao = 1
                                    If T_tcrQuantDifer > 0 Then
                                        T_tmrTipoMov = 0
                                        T_tmrDocumento = "Devol.p/curso/Evento: " & CStr(T_eveCodCurso) & "/" & CStr(T_eveCodEvento)
                                    Else
                                        T_tmrTipoMov = 1
                                        T_tcrQuantDifer = -T_tcrQuantDifer
                                        T_tmrDocumento = "Aloc.Curso/Evento " & CStr(T_eveCodCurso) & "/" & CStr(T_eveCodEvento)
                                    End If
                                    T_tmrQuantMov = T_tcrQuantDifer
                                    T_tmrPrecoMov = T_tcrPreco
                                    T_tmrResponsavel = HSIS.UsrNome
                                    T_tmrModoEdMov = -1
                                    T_ModoOperacao = 1
                                    fRecursoMovimEdita.Show(1, Nothing)
                                    Call VBLibrary.VB6Methods.DoEvents6()
                                    ' If the movement dialog is not confirmed, Exit Select skips
                                    ' the reload and the toolbar reset, although the edit has
                                    ' already been saved.
                                    If Not T_Retorno Then Exit Select
                                End If
                            End If
                            Call sMontaGrid()

                            CRTBAR1.CR_ClicaBotao(CR_tbCANCELA) '-- Refresca os botões
                        End If
                    End With
                End If

            ' Same deletion as cmdExclui_Click, but errors go to this handler's CR_ExibeErros with
            ' no retry, and the toolbar is reset afterwards.
            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv((T_Priv.TrAgenda), crPrivEXCLUSAO, 0) Then Exit Sub

                If oErr.CR_Msg(12, 292, "Confirma Exclusão") = 6 Then

                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                    With oRecCrs
                        .CodEmpresa = P_EmpCurso
                        .CodCurso = T_eveCodCurso
                        .CodEvento = T_eveCodEvento
                        .CodRecurso = T_recCodRecurso
                        Call .Exclui()
                        If .Retorno = 0 Then
                            '--------------------------------------------------------------------------
                            Call oAudit.CR_Registra("Recurso do Evento/Exclui:Curso-Evento-Recurso:" & CStr(T_eveCodCurso) & "-" & T_eveCodEvento & "-" & CStr(T_recCodRecurso))
                            '--------------------------------------------------------------------------
                            Call sMontaGrid()
                        End If
                        ' The cursor is restored here and again at SaiClick; declining the
                        ' confirmation reaches only the SaiClick one.
                        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                        CRTBAR1.CR_ClicaBotao(CR_tbCANCELA) '-- Refresca os botões
                    End With
                End If

            ' Idle toolbar state: edit, cancel and delete are disabled and include is active.
            ' Other paths request it with CR_ClicaBotao(CR_tbCANCELA).
            Case "CANCELA"

                CRTBAR1.CR_SetBotao(CR_tbEDICAO, CR_tbBotaoNaoExecutavel)
                CRTBAR1.CR_SetBotao(CR_tbCANCELA, CR_tbBotaoNaoExecutavel)
                CRTBAR1.CR_SetBotao(CR_tbEXCLUSAO, CR_tbBotaoNaoExecutavel)
                CRTBAR1.CR_SetBotao(CR_tbINCLUSAO, CR_tbBotaoAtivo)


        End Select

SaiClick:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' The error is shown with its description, and Resume SaiClick clears it before the cursor
        ' is restored.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume SaiClick
    End Sub
    ''' <summary>
    ''' Sets up the window, configures the data object and the grid headers, and then loads the rows
    ''' once.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me) '--Helpcontext Padrao
        Me.Icon = FMDI.Icon

        ' Centers the form inside MDITrein using the two heights and widths.
        Me.Top = (MDITrein.Height - Me.Height) / 2
        Me.Left = (MDITrein.Width - Me.Width) / 2
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        ' This custom ID changes only the captions; behavior stays the same.
        If HSIS.CustomID = "CST0068" Then
            Me.Caption = "Agenda"
            lblTit.Caption = "Recursos Utilizados Alocados à Agenda"
            lblTitDesc.Caption = "Recursos utilizados alocados à agenda."
        End If

        ' Every later call on oRecCrs relies on this connection and database type.
        With oRecCrs
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        stBar_Control.Width = CInt(Me.Width / 15 - 1)

        ' The status panels show the event code, course code and course name taken from the
        ' globals.
        With stBar
            .Panels(1).Text = T_eveCodEvento
            .Panels(2).Text = T_eveCodCurso
            .Panels(3).Text = T_eveNomeCurso
        End With

        With Grid1
            ' The row count is derived from the grid height, for example 4600 / 230 = 20 rows
            ' including the header. sMontaGrid divides by 235 on reload.
            .Rows = CInt(Grid1.Height / 230)
            .Cols = 6
            .ColWidth(0) = 950
            .ColWidth(1) = 240
            .ColWidth(2) = 3000
            .ColWidth(3) = 890
            .ColWidth(4) = 890
            .ColWidth(5) = 890
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            ' Row 0 holds the headers; columns 0–5 are code, type, name, quantity, usage percent
            ' and cost, matching what sMontaGrid writes.
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "T"
            .Col = 2
            .Text = "Recurso Utilizado"
            .Col = 3
            .Text = "Quant."
            .Col = 4
            .Text = "%Uso"
            .Col = 5
            .Text = "Custo"

        End With

        ' The first load happens after the grid layout is set, so rows land in the configured
        ' columns.
        Call sMontaGrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Unloading needs no cleanup; the handler only suppresses errors.
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Stores the clicked row's code, type and name in the globals that delete and the dialogs use,
    ''' then enables edit and delete and disables include.
    ''' </summary>
    Private Sub Grid1_Click() Handles Grid1.Click
        Grid1.Col = 0
        ' Clicking an empty padding row disables editing and resets the toolbar, so no stale key
        ' from an earlier selection is acted on.
        If Grid1.Text = "" Then
            CRTBAR1.CR_SetBotao(CR_tbEDICAO, CR_tbBotaoNaoExecutavel)
            CRTBAR1.CR_ClicaBotao(CR_tbCANCELA)
            Exit Sub
        End If

        T_recCodRecurso = Grid1.Text
        Grid1.Col = 1
        T_recTipoRecurso = Grid1.Text
        Grid1.Col = 2
        T_recDenominacao = Grid1.Text

        CRTBAR1.CR_SetBotao(CR_tbEDICAO, CR_tbBotaoAtivo)
        CRTBAR1.CR_SetBotao(CR_tbEXCLUSAO, CR_tbBotaoAtivo)
        CRTBAR1.CR_SetBotao(CR_tbINCLUSAO, CR_tbBotaoNaoExecutavel)

    End Sub

    ''' <summary>
    ''' Double-click edit, the same flow as the EDITA toolbar case, but with its own error handler.
    ''' </summary>
    Private Sub Grid1_DblClick() Handles Grid1.DblClick

        If Not CR_f76ChecaUsrPriv((T_Priv.TrAgenda), crPrivINCLUSAO Or crPrivEDICAO, 0) Then Exit Sub


        Grid1.Col = 0
        If Grid1.Text = "" Then
            CRTBAR1.CR_ClicaBotao(CR_tbCANCELA)
            Exit Sub
        End If

        ' The handler is armed only after the empty-row check, so that early exit bypasses
        ' SaiClick.
        On Error GoTo TrataErro
        Dim iControlaMovim As Short = CR_FALSO

        T_recCodRecurso = Grid1.Text
        Grid1.Col = 1
        T_recTipoRecurso = Grid1.Text
        Grid1.Col = 2
        T_recDenominacao = Grid1.Text
        Grid1.Col = 3
        T_tcrQuantUsada = Grid1.Text
        Grid1.Col = 4
        T_tcrFatorUso = Grid1.Text

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Mode 0 tells the dialog it is editing the row just read from columns 0–4.
        T_ModoOperacao = 0
        fEventoRecursoEdita.Show(1, Nothing)

        If T_Retorno Then
            iControlaMovim = CR_VERDADE
            With oRecCrs
                .CodEmpresa = P_EmpCurso
                .CodCurso = T_eveCodCurso
                .CodEvento = T_eveCodEvento
                .CodRecurso = T_recCodRecurso
                .Quantidade = CDbl(T_tcrQuantUsada)
                .FatorUtilizacao = CDbl(T_tcrFatorUso)

                Call .BuscaChave()
                ' Salva(2) updates the record found by BuscaChave with the converted quantity and
                ' usage.
                Call .Salva(2)

                If .Retorno = 0 Then
                    '--------------------------------------------------------------------------
                    Call oAudit.CR_Registra("Recurso do Evento/Edita:Curso-Evento-Recurso:" & CStr(T_eveCodCurso) & "-" & T_eveCodEvento & "-" & CStr(T_recCodRecurso))
                    '--------------------------------------------------------------------------
                    If T_recTipoRecurso <> "R" Then
                        If T_tcrQuantDifer <> 0 Then
                            T_ModoOperacao = 1
                            If T_tcrQuantDifer > 0 Then
                                T_tmrTipoMov = 0
                                T_tmrDocumento = "Devol.p/curso/Evento: " & CStr(T_eveCodCurso) & "/" & CStr(T_eveCodEvento)
                            Else
                                T_tmrTipoMov = 1
                                T_tcrQuantDifer = -T_tcrQuantDifer
                                T_tmrDocumento = "Aloc.Curso/Evento " & CStr(T_eveCodCurso) & "/" & CStr(T_eveCodEvento)
                            End If
                            T_tmrQuantMov = T_tcrQuantDifer
                            T_tmrPrecoMov = T_tcrPreco
                            T_tmrResponsavel = HSIS.UsrNome
                            T_tmrModoEdMov = -1
                            T_ModoOperacao = 1
                            fRecursoMovimEdita.Show(1, Nothing)
                            Call VBLibrary.VB6Methods.DoEvents6()
                            ' If the movement dialog is cancelled, control skips the reload and
                            ' the toolbar reset, leaving the grid showing the old values.
                            If Not T_Retorno Then
                                iControlaMovim = CR_FALSO
                                GoTo SaiClick
                            End If
                        End If
                    End If
                    iControlaMovim = CR_FALSO
                    Call sMontaGrid()
                    CRTBAR1.CR_ClicaBotao(CR_tbCANCELA)
                End If
            End With
        End If

SaiClick:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Alteração")
        iControlaMovim = CR_FALSO
        GoTo SaiClick
    End Sub

    ''' <summary>
    ''' Reloads Grid1 from oRecCrs for the current event and recomputes the cost total shown in
    ''' txCustoTotal.
    ''' </summary>
    Private Sub sMontaGrid()

        On Error GoTo TrataErro
        Dim iLoop As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With Grid1
            ' Cutting the grid to 1 row drops all old data rows. The blank rows are then rebuilt
            ' from the height, so deleted records do not linger.
            .Rows = 1
            .Rows = CInt(Grid1.Height / 235)
        End With

        With oRecCrs

            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .CodEvento = T_eveCodEvento
            .TotalSet = True

            ' MontaSet positions on the first record and reports through Retorno, where 0 means a
            ' record is available.
            Call .MontaSet()

            ' When the query returns no records, the grid stays empty and txCustoTotal shows a
            ' zero total.
            If .Retorno = 0 Then

                iLoop = 1
                TotCusto = 0
                ' The loop relies on LeProximo setting Retorno to nonzero after the last record.
                Do While .Retorno = 0
                    Grid1.Row = iLoop
                    Grid1.Col = 0
                    Grid1.Text = .CodRecurso
                    Grid1.Col = 1
                    Grid1.Text = .TipoRecurso
                    Grid1.Col = 2
                    Grid1.Text = .Descricao
                    Grid1.Col = 3
                    ' The alignment is reassigned on every record; it affects the whole column,
                    ' not one cell.
                    Grid1.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    Dim qtde As Single = .Quantidade
                    Grid1.Text = VBLibrary.VB6Methods.Format6(qtde, "#,##0.00", 0, 0)
                    Grid1.Col = 4
                    Grid1.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    Dim FatorUso As Single = .FatorUtilizacao
                    Grid1.Text = VBLibrary.VB6Methods.Format6(FatorUso, "#,##0.00", 0, 0)
                    Grid1.Col = 5
                    Grid1.ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    ' Cost is quantity times the usage percentage over 100 times the unit value.
                    ' For example, 4 × 50 / 100 × 20.00 gives 40.00.
                    Dim Custo As Single = qtde * FatorUso / 100 * .ValorUnitario
                    Grid1.Text = VBLibrary.VB6Methods.Format6(Custo, "#,##0.00", 0, 0)
                    TotCusto = TotCusto + Custo
                    iLoop = iLoop + 1
                    ' The grid grows one row at a time when the next row would fall past the end.
                    ' For example, with 20 rows, after row 19 iLoop becomes 20, which is greater
                    ' than 19, so Rows becomes 21.
                    If iLoop > Grid1.Rows - 1 Then Grid1.Rows = iLoop + 1
                    Call .LeProximo()
                Loop
                ' The total is shown only after every record has been added.
                txCustoTotal.Caption = VBLibrary.VB6Methods.Format6(TotCusto, "#,##0.00", 0, 0)

            Else
                TotCusto = 0
                txCustoTotal.Caption = VBLibrary.VB6Methods.Format6(TotCusto, "#,##0.00", 0, 0)
            End If
        End With

SaiSetor:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub


TrataErro:
        ' The error is reported and the cursor restored through SaiSetor; iLoop just receives the
        ' handler's result.
        iLoop = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume SaiSetor
    End Sub
End Class
