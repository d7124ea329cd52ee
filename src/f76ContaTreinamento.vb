' Shows a grid of records (number, description, R/D flag, type, accounting account) read from
' oCtaTrn, and routes toolbar and grid clicks to include, edit, delete, cancel, print and exit
' actions. Grid1_Click stores the selected row's number in T_TRN.T_tctNroLancamento, which EXCLUI
' later reads, so a row must be clicked before deleting. Include and edit set T_TRN.T_tctModoAbre
' (0 or 1) and show fContaTreinamEdita modally, then rebuild the grid with sMontaGrid once it
' closes. Toolbar buttons switch between a selection state (save, cancel, delete enabled) and an
' idle state (include, previous enabled).
Imports VBLibrary
Imports CRToolBar80
Imports CRSegMgr80

Friend Class f76ContaTreinamento
    Inherits VBLibrary.VB6Form


    ''' <summary>
    ''' Report engine for printing; it is created again in Form_Load and released in Form_Unload.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Privilege indicator loaded in Form_Load and passed to every CR_f76ChecaUsrPriv check on this
    ''' form.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Record cursor that feeds the grid and deletes records; Retorno 0 signals success after
    ''' MontaSet, LeProximo or Exclui.
    ''' </summary>
    Private oCtaTrn As oContaTreinam = New oContaTreinam

#Region " CRTBAR COMMANDS "


    ''' <summary>
    ''' Any runtime error in a branch jumps to TrataErro, which reports it and resumes at
    ''' Fim_TrataErro so the mouse pointer is always restored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Dim strSQL As String = ""

        Select Case button.Key
            Case "SAI" 'Sai do programa
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI" 'Inclui um novo

                If (Not CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, crEnumPrivilegios.ACESSO_ALTERACAO, 0)) Then Exit Sub

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' Mode 0 is set here and mode 1 in the edit paths; the modal Show blocks until the
                ' editor closes, so the grid rebuild below sees its changes.
                T_TRN.T_tctModoAbre = 0

                Call fContaTreinamEdita.Show(1, Nothing)

                Refresh()
                sMontaGrid()

            Case "EDITA" 'Edita linha corrente

                ' Column 0 holds the record number, so Text now reads that cell of the current
                ' row.
                Me.Grid1.Col = 0

                If Me.Grid1.Text = "" Then
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBB_CANCELAR)
                    ' Clearing the stored number keeps a later delete from acting on a previously
                    ' selected record.
                    T_TRN.T_tctNroLancamento = 0
                    Exit Sub

                ElseIf Not CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, crEnumPrivilegios.ACESSO_ALTERACAO, 0) Then
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBB_CANCELAR)
                    T_TRN.T_tctNroLancamento = 0
                    Exit Sub
                End If


                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' CShort raises an overflow for numbers above 32767, which TrataErro reports.
                T_TRN.T_tctNroLancamento = CShort(Me.Grid1.Text)
                T_TRN.T_tctModoAbre = 1

                Call fContaTreinamEdita.Show(1, Nothing)

                Refresh()

                sMontaGrid()

                ' A simulated cancel click puts the toolbar back into its idle state.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBB_CANCELAR)

            Case "EXCLUI" 'Exclui a linha corrente 

                If (Not CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, crEnumPrivilegios.ACESSO_EXCLUSAO, 0)) Then Exit Sub

                ' Uses the number stored by the last grid click; when CR_fNaoPodeExcluir finds
                ' rows in TRN_CUSTO_EVENTO for that number, it returns nonzero and the delete
                ' stops.
                strSQL = "SELECT tceCodEmpresa FROM TRN_CUSTO_EVENTO"
                strSQL = strSQL & " WHERE tceNroLancamento=" & CStr(T_TRN.T_tctNroLancamento)
                If (oModObj.CR_fNaoPodeExcluir(strSQL, "Nro. Lançamento") <> 0) Then Exit Sub

                ' Only a Yes answer proceeds to the delete.
                If (oErr.CR_Msg(12, 292, "Confirmação") <> vbYes) Then
                    Me.MousePointer = VBRUN.MousePointerConstants.vbNormal
                    Exit Sub
                End If

                With oCtaTrn
                    .NroLancamento = T_TRN.T_tctNroLancamento
                    .Exclui()
                    ' Auditing and the grid refresh happen only when the delete reports success.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Contas Treinamento/Exclui/Cód.:" & CStr(T_TRN.T_tctNroLancamento))
                        sMontaGrid()
                    End If
                End With

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' Same idle toolbar state that CANCELA sets.
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_SAVAR, crEnumTBBotaoStatus.TBS_DESABILITADO)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_EXCLUIR, crEnumTBBotaoStatus.TBS_DESABILITADO)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_CANCELAR, crEnumTBBotaoStatus.TBS_DESABILITADO)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_INCLUIR, crEnumTBBotaoStatus.TBS_HABILITADO)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_ANTERIOR, crEnumTBBotaoStatus.TBS_HABILITADO)

            Case "CANCELA"

                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_SAVAR, crEnumTBBotaoStatus.TBS_DESABILITADO)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_CANCELAR, crEnumTBBotaoStatus.TBS_DESABILITADO)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_EXCLUIR, crEnumTBBotaoStatus.TBS_DESABILITADO)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_INCLUIR, crEnumTBBotaoStatus.TBS_HABILITADO)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_ANTERIOR, crEnumTBBotaoStatus.TBS_HABILITADO)

            Case "IMPRIME" 'Imprime a linha corrente

                If (Not CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, crEnumPrivilegios.ACESSO_IMPRESSAO, 0)) Then Exit Sub

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With Report1
                    .LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                    ' Doubling apostrophes keeps the company name inside the quoted formula
                    ' literal; a name with one apostrophe is sent with two.
                    .SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    .ReportFileName = CR_f76MontaNomeExterno("rtcttr", False, 0)

                    ' When Action(1) fails, the engine's error code and message are shown.
                    If Not .Action(1) Then
                        Call oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
                    End If
                End With

        End Select

Fim_TrataErro:
        Me.MousePointer = VBRUN.MousePointerConstants.vbNormal
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim_TrataErro

    End Sub

#End Region

#Region " FORM COMMANDS "

    ''' <summary>
    ''' The data object gets its connection before sMontaGrid runs at the end, since MontaSet needs
    ''' it.
    ''' </summary>
    Private Sub Form_Load() Handles Me.Load

        Call setaHelpContextID(Me)

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)

        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("1222201")

        Me.lsUsrPrivInd = T_TRN.T_Priv.CadContas
        Me.Top = 45
        Me.Left = 45

        With oCtaTrn
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        ' Row count comes from control height in twips: a 4600-twip grid gets 4600 / 230 = 20
        ' rows, with row 0 holding the headers written below.
        Me.Grid1.Rows = Me.Grid1.Height / 230
        Me.Grid1.Cols = 5
        Me.Grid1.ColWidth(0) = 625
        Me.Grid1.ColWidth(1) = 3750
        Me.Grid1.ColWidth(2) = 400
        Me.Grid1.ColWidth(3) = 1250
        Me.Grid1.ColWidth(4) = 2125
        Me.Grid1.FixedAlignment(0) = 2
        Me.Grid1.FixedAlignment(1) = 2
        Me.Grid1.FixedAlignment(2) = 2
        Me.Grid1.FixedAlignment(3) = 2
        Me.Grid1.FixedAlignment(4) = 2
        Me.Grid1.Row = 0
        Me.Grid1.Col = 0
        Me.Grid1.Text = "Número"
        Me.Grid1.Col = 1
        Me.Grid1.Text = "Descrição"
        Me.Grid1.Col = 2
        Me.Grid1.Text = "R/D"
        Me.Grid1.Col = 3
        Me.Grid1.Text = "Tipo"
        Me.Grid1.Col = 4
        Me.Grid1.Text = "Conta Contábil"

        sMontaGrid()

    End Sub

    ''' <summary>
    ''' Errors are ignored so releasing the report can never block the form from closing.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        On Error Resume Next

        Report1 = Nothing

    End Sub

#End Region

#Region " GRID COMMANDS "


    ''' <summary>
    ''' Selecting a row stores its number and enables save, cancel and delete; clicking an empty row
    ''' resets the toolbar and the stored number to 0.
    ''' </summary>
    Private Sub Grid1_Click() Handles Grid1.Click

        Me.Grid1.Col = 0

        If Me.Grid1.Text = "" Then
            Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBB_CANCELAR)
            T_TRN.T_tctNroLancamento = 0
            Exit Sub
        End If

        T_TRN.T_tctNroLancamento = CShort(Me.Grid1.Text)

        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_SAVAR, crEnumTBBotaoStatus.TBS_HABILITADO)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_CANCELAR, crEnumTBBotaoStatus.TBS_HABILITADO)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_EXCLUIR, crEnumTBBotaoStatus.TBS_HABILITADO)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_INCLUIR, crEnumTBBotaoStatus.TBS_DESABILITADO)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_ANTERIOR, crEnumTBBotaoStatus.TBS_DESABILITADO)

    End Sub

    ''' <summary>
    ''' Same flow as the EDITA toolbar branch, but this handler resets the mouse pointer itself at
    ''' the end.
    ''' </summary>
    Private Sub Grid1_DblClick() Handles Grid1.DblClick

        Me.Grid1.Col = 0

        If Me.Grid1.Text = "" Then
            Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBB_CANCELAR)
            T_TRN.T_tctNroLancamento = 0
            Exit Sub

        ElseIf Not CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, crEnumPrivilegios.ACESSO_ALTERACAO, 0) Then
            Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBB_CANCELAR)
            T_TRN.T_tctNroLancamento = 0
            Exit Sub
        End If


        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        T_TRN.T_tctNroLancamento = CShort(Me.Grid1.Text)
        T_TRN.T_tctModoAbre = 1

        Call fContaTreinamEdita.Show(1, Nothing)

        Refresh()

        sMontaGrid()

        Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.TBB_CANCELAR)

        Me.MousePointer = VBRUN.MousePointerConstants.vbNormal

    End Sub

#End Region

#Region " ROTINAS PRIVADAS "

    ''' <summary>
    ''' Rebuilds the grid from the start of the cursor, writing one record per row from row 1 and
    ''' adding rows when the visible ones run out.
    ''' </summary>
    Private Sub sMontaGrid()

        On Error GoTo TrataErro

        Dim iLimite As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With Me.Grid1
            ' Dropping to one row discards every old data row but keeps the header, so no stale
            ' record survives when fewer records come back.
            .Rows = 1
            .Rows = .Height / 235
        End With

        With oCtaTrn
            .TotalSet = True
            .MontaSet()

            ' A nonzero Retorno means no records were read, so the previous button is disabled and
            ' the grid stays empty.
            If .Retorno <> 0 Then
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_ANTERIOR, crEnumTBBotaoStatus.TBS_DESABILITADO)
            Else
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.TBB_ANTERIOR, crEnumTBBotaoStatus.TBS_HABILITADO)

                iLimite = 1

                ' LeProximo at the end of each pass advances the cursor; the loop ends once
                ' Retorno becomes nonzero.
                Do While .Retorno = 0
                    Me.Grid1.Row = iLimite
                    Me.Grid1.Col = 0
                    Me.Grid1.ColAlignment(0) = 2

                    Grid1.Text = CStr(.NroLancamento)

                    Me.Grid1.Col = 1
                    Me.Grid1.ColAlignment(1) = 0
                    Me.Grid1.Text = .Descricao

                    Me.Grid1.Col = 2
                    Me.Grid1.ColAlignment(2) = 2
                    ' TipoLancamento 1 gives R and Receita; any other value gives D and Despesa.
                    Me.Grid1.Text = If(.TipoLancamento = 1, "R", "D")

                    Me.Grid1.Col = 3
                    Me.Grid1.ColAlignment(3) = 2
                    Me.Grid1.Text = If(.TipoLancamento = 1, "Receita", "Despesa")

                    Me.Grid1.Col = 4
                    Me.Grid1.ColAlignment(4) = 0
                    Me.Grid1.Text = .ContaContabil

                    iLimite = iLimite + 1

                    ' With 20 rows, writing row 19 makes iLimite 20, which exceeds 19, so Rows
                    ' grows to 21 before the next record is written.
                    If iLimite > Me.Grid1.Rows - 1 Then
                        Me.Grid1.Rows = iLimite + 1
                    End If

                    .LeProximo()
                Loop

            End If

        End With 'oCtaTrn

Fim_TrataErro:
        Me.MousePointer = VBRUN.MousePointerConstants.vbNormal

        Exit Sub

TrataErro:
        ' The error is reported through CR_TrataErros and the pointer is restored at
        ' Fim_TrataErro.
        iLimite = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume Fim_TrataErro

    End Sub

#End Region

End Class
