''' <summary>
''' Shows the disciplines linked to one course in a grid, with their workload and total, and lets
''' the user add a discipline through a picklist or remove the clicked one. Form_Load points oDscCrs
''' and PL1 at the HSIS connection, puts the course code and title in the status bar, builds the
''' grid header and calls sMontaGrid. The course code is read back from status bar panel 1 on every
''' later call. Grid1_Click stores the clicked code in T_dcpCodDiscip, and EXCLUI deletes that code.
''' INCLUI opens the picklist, and PL1_Change saves the chosen discipline and rebuilds the grid.
''' </summary>
Friend Class f76CursoDisciplina
    Inherits VBLibrary.VB6Form

    'Variáveis da carga horária
    Dim ldQHTot As Single
    ''' <summary>
    ''' One instance serves listing, saving and deleting, so its key fields are set again before
    ''' each call.
    ''' </summary>
    Dim oDscCrs As New o76DisciplinaCurso

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim i As Short
        On Error GoTo TrataErro

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' Without the insert privilege the handler exits before the bar changes or the
                ' picklist opens.
                If Not CR_f76ChecaUsrPriv(T_TRN.T_Priv.CadCurso, CRSegMgr80.crEnumPrivilegios.crINCLUI, 0) Then
                    Exit Sub
                End If

                With CRTBAR1
                    ' While the picklist is open the bar stays on "202". PL1_Change sets it back
                    ' to "102" whether or not a discipline was chosen.
                    Call .CR_SetBarra("202")
                End With

                'Seleciona disciplinas para inclusão no Curso
                With PL1
                    .Tipo = CRPLst80.crEnumTipoPickList.crTipoUmCampo
                    .Titulo = "Disciplinas"
                    .Campo1 = "dcpCodDisciplina"
                    .Campo2 = "dcpTitulo"
                    ' Single quotes in the company code are doubled so the value stays inside the
                    ' quoted SQL filter.
                    .Sql = "TRN_DISCIPLINA WHERE dcpCodEmpresa='" & Replace(CStr(P_EmpCurso), "'", "''") & "'"
                    .SqlOrdCod = "ORDER BY dcpCodDisciplina ASC"
                    .SqlOrdAlfa = "ORDER BY dcpTitulo ASC"
                    .Ativa()
                End With

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(T_TRN.T_Priv.CadCurso, CRSegMgr80.crEnumPrivilegios.crEXCLUI, 0) Then
                    Exit Sub
                End If
                With oDscCrs
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = stBar.Panels.Item(1).Text
                    ' Comes from the last Grid1_Click, so a row must be clicked first.
                    .CodDisciplina = T_dcpCodDiscip
                    .Exclui()
                    ' A return of zero triggers CANCELA, which resets the bar and rebuilds the
                    ' grid without the deleted row.
                    If .Retorno = 0 Then
                        With CRTBAR1
                            Call .CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA)
                        End With
                    End If
                End With

            Case "CANCELA"
                With CRTBAR1
                    Call .CR_SetBarra("102")
                End With

                Call sMontaGrid()

        End Select

TerminaTrataClick:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume TerminaTrataClick
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        'Centraliza a tela
        Me.Top = (My.Forms.MDITrein.Height - Me.Height) / 2
        Me.Left = (My.Forms.MDITrein.Width - Me.Width) / 2

        'Seta barra de comando
        With Me.CRTBAR1
            Call .CR_SetBarra("102")
        End With

        'Seleciona o BD do sistema logado
        oDscCrs.BDConexao = HSIS.BDConexao
        oDscCrs.BDClasse = HSIS.BDClasse
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        Me.stBar_Control.Width = (Me.Width / 15) - 1
        'Preenche os campos da tela
        Me.stBar.Panels.Item(1).Text = T_crsCodCurso
        Me.stBar.Panels.Item(2).Text = T_crsDenominacao

        'Alterações de matriz
        If HSIS.CustomID = "CST0068" Then
            Me.Caption = "Ação de T&D"
            lblTitulo.Caption = "Disciplinas da Ação de T&&D"
            lblTituloDesc.Caption = "Disciplinas que compõem a Ação de T&&D selecionada."
        End If

        'Cabeçalho do Grid
        With Grid1
            ' A grid 2850 high gives 10 rows here, but sMontaGrid resizes it again using 235.
            .Rows = Grid1.Height / 285
            .Cols = 3
            .ColWidth(0) = 1200
            .ColWidth(1) = 4000
            .ColWidth(2) = 890
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Disciplina"
            .Col = 2
            .Text = "QH"
        End With

        'Monta Grid
        Call sMontaGrid()
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

    End Sub
    Private Sub Grid1_Click() Handles Grid1.Click
        'Carrega dados do item selecionado no Grid
        With Grid1
            .Col = 0
            ' A blank code cell is an empty filler row, so the click only triggers CANCELA.
            If .Text = "" Then
                'Não Carrega Grid - Ativa Inclui
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCANCELA)
                Exit Sub
            End If
            T_dcpCodDiscip = .Text
            .Col = 1
            T_dcpDenominacao = .Text
        End With

        With CRTBAR1
            Call .CR_SetBarra("201")
        End With
    End Sub
    Private Sub sMontaGrid()
        Dim iDel As Short
        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'Limpa Grid
        With Grid1
            ' Setting Rows to 1 drops every data row but keeps the header. The grid is then
            ' refilled with blank rows to its visible height.
            .Rows = 1
            .Rows = Grid1.Height / 235
        End With

        'Busca dados na Classe
        With oDscCrs
            .CodEmpresa = P_EmpCurso
            .CodCurso = stBar.Panels.Item(1).Text
            ' MontaSet loads the course's disciplines. A Retorno of zero means a current record,
            ' and LeProximo advances until Retorno becomes nonzero.
            .MontaSet()

            'Carrega Grid
            Dim lCur As Short
            ' When the course has no disciplines the loop is skipped and the total shows zero.
            If .Retorno = 0 Then
                ' Data starts under the fixed header row.
                lCur = 1
                ldQHTot = 0
                While .Retorno = 0
                    With Grid1
                        .Row = lCur
                        .Col = 0
                        .Text = oDscCrs.CodDisciplina
                        .Col = 1
                        .Text = oDscCrs.Titulo
                        .Col = 2
                        .set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
                        ' Shows two decimals with thousands grouping, so 1234.5 becomes 1,234.50
                        ' under the active locale's separators.
                        .Text = VBLibrary.VB6Methods.Format6(oDscCrs.CargaHoraria, "#,##0.00", 0, 0)
                        ldQHTot = ldQHTot + oDscCrs.CargaHoraria
                        lCur = lCur + 1
                        ' Keeps one spare row ahead. With 10 rows (0–9), writing row 9 makes lCur
                        ' 10, which exceeds 9, so Rows becomes 11.
                        If lCur > Grid1.Rows - 1 Then
                            .Rows = lCur + 1
                        End If
                    End With
                    Call .LeProximo()
                End While

                txQHTotal.Caption = VBLibrary.VB6Methods.Format6(ldQHTot, "#,##0.00", 0, 0)
            Else
                txQHTotal.Caption = VBLibrary.VB6Methods.Format6(0, "#,##0.00", 0, 0)
            End If
        End With

Trata_Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' Load errors are reported and the code resumes at Trata_Fim so the hourglass is cleared.
        iDel = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume Trata_Fim
    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        'Verifica se uma disciplina foi retornada
        If Status Then
            On Error GoTo TrataErro
            'Retorno
            With oDscCrs
                .CodEmpresa = P_EmpCurso
                .CodCurso = stBar.Panels.Item(1).Text
                ' The picklist return value is turned into text and used as the discipline code
                ' for the new link.
                .CodDisciplina = CStr(PL1.Retorno1)
                Call .Salva()
                Call sMontaGrid()
            End With
        End If

' Reached after both success and error, so the bar always returns to "102".
Trata_Fim:
        With CRTBAR1
            Call .CR_SetBarra("102")
        End With
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Dim i As Short
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Inclusão", 0)
        Resume Trata_Fim
    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' Picklist errors are reported through the shared handler, and the pointer is restored
        ' because the picklist may have left it busy.
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

    End Sub
End Class
