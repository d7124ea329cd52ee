' Handles the course edit screen's loading, toolbar and control events. Form_Load gives each data
' object the shared connection, fills the combos, adapts captions and layout to HSIS.CustomID and
' to optional columns, then shows a blank or stored course through sMostraTela. User edits move
' the toolbar to the "00011" pattern, while lfLoading is set around programmatic changes so the
' same handlers leave the toolbar alone. SALVA validates the fields, copies them into oCrs, writes
' the course and its supplier link, audits the change and reads the course back, while CANCELA
' reloads instead. Closing asks to save pending changes and is refused while IdGrauZero is set.
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibView
Imports CR77SharedMembers

Partial Friend Class f77CursoEditaDP
    Inherits VBLibrary.VB6Form

    'manager Objects

    Private Sub chkDesabilitado_Click() Handles chkDesabilitado.Click
        ' Ignored while lfLoading is set, so checkbox values filled in by the loading code don't
        ' count as user edits; only a real click changes the toolbar.
        If lfLoading Then Exit Sub
        'ativa botão salva
        CRTBAR1.CR_SetBarra("00011")
    End Sub

    Private Sub chkExigido_Click() Handles chkExigido.Click
        ' Same lfLoading guard as chkDesabilitado.
        If lfLoading Then Exit Sub
        'ativa botão salva
        CRTBAR1.CR_SetBarra("00011")
    End Sub

    Private Sub chkOrdem_Click() Handles chkOrdem.Click
        ' Only redraws the job list through sMostraCargos; toggling this box doesn't mark the
        ' course as edited.
        sMostraCargos()
    End Sub

    ''' <summary>
    ''' Recomputes the hour load once the discipline screen closes and marks the course as edited
    ''' only if the total changed.
    ''' </summary>
    Private Sub cmdDisciplinas_Click() Handles cmdDisciplinas.Click
        Dim ldQHS As Double
        lfLoading = True
        ' Show(1, ...) opens the discipline screen modally, so the lines below run only after it
        ' closes.
        f76CursoDisciplina.Show(1, Nothing)
        lfLoading = True
        ldQHS = Val(txQH.Text)
        ' The total comes back from BuscaCargaHoraria for this company and course. For example,
        ' 42.5 hours is shown as "42.50", and lfLoading keeps this programmatic text change from
        ' counting as an edit.
        txQH.Text = Format6(oCrs.BuscaCargaHoraria(P_EmpCurso, txCdCurso.Text), "#,##0.00")
        ' If the field held 40 before and now holds 42.50, the values differ and the toolbar moves
        ' to the edit pattern; an unchanged total leaves it as it was.
        If ldQHS <> Val(txQH.Text) Then
            CRTBAR1.CR_SetBarra("00011")
        End If
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Deletes the skill whose code is held in lsCodHabil from the current course, after a
    ''' delete-privilege check and a confirmation prompt.
    ''' </summary>
    Private Sub cmdExcHab_Click() Handles cmdExcHab.Click
        ' atualiza ponteiro
        Dim liConfirm As Short
        If Not CR_f76ChecaUsrPriv(T_Priv.CadCurso, crDel, 0) Then
            Exit Sub
        End If
        ' Any answer other than MsgBoxResult.Yes leaves the skill in place.
        liConfirm = oErr.CR_Msg(12, 292, "Confirmação")
        If liConfirm <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With oCrsHab
            .CodEmpresa = P_EmpCurso
            .CodCurso = txCdCurso.Text
            .CodHabilidade = lsCodHabil
            .Exclui()
            ' The list is reloaded only after a successful delete (Retorno 0). The button is
            ' disabled either way, so another skill must be picked before the next delete.
            If .Retorno = 0 Then
                sCarregaHabilids()
            End If
        End With
        cmdExcHab.Enabled = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Deletes one prerequisite row, using the same privilege and confirmation steps as
    ''' cmdExcHab_Click.
    ''' </summary>
    Private Sub cmdExclui_Click() Handles cmdExclui.Click
        ' atualiza ponteiro
        Dim liConfirm As Short
        If Not CR_f76ChecaUsrPriv(T_Priv.CadCurso, crDel, 0) Then
            Exit Sub
        End If
        liConfirm = oErr.CR_Msg(12, 292, "Confirmação")
        If liConfirm <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oPreReq
            .CodEmpresa = P_EmpCurso
            .CodCurso = txCdCurso.Text 'curso e requerido
            ' The row is identified by three codes together: the course, the required course shown
            ' in lblCursoR and the alternative typed in txPRCodCurso.
            .CodCursoRequerido = lblCursoR.Caption
            .CodCursoAlternativo = txPRCodCurso.Text
            .Exclui()
            If .Retorno = 0 Then
                sCarregaPreReq()
            End If
        End With
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Prepares the prerequisite editor for a new entry. lfModoEdPR becomes 1, the condition
    ''' options and the code field are enabled, the code is cleared and pick list 0 becomes
    ''' available.
    ''' </summary>
    Private Sub cmdInclui_Click() Handles cmdInclui.Click
        If Not CR_f76ChecaUsrPriv(T_Priv.CadCurso, crInsert, 0) Then
            Exit Sub
        End If
        lfModoEdPR = 1
        optCond(0).Enabled = True
        optCond(1).Enabled = True
        ' With no required course in lblCursoR, the first condition is forced and the second is
        ' disabled, so the first entry can only be a required course.
        If Trim(lblCursoR.Caption) = "" Then
            optCond(0).Value = True
            optCond(1).Enabled = False
        End If
        txPRCodCurso.Enabled = True
        txPRCodCurso.Text = ""
        cmdPlist(0).Enabled = True

    End Sub

    ''' <summary>
    ''' Configures the shared PL1 pick list for the button pressed and opens it with Ativa; Indice
    ''' passes on which button it was.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        '=========================================================================================
        '|| Nome.......: cmdPlist
        '|| Finalidade.: sub de comando de funções pick list
        '|| Parâmetros.: Index - indice do objeto comando CmmandButton
        '|| Retorno....: Ø
        '%-------------------------------------------------------------------------------------------%
        Dim stTemp As String
        stTemp = ""
        ' The toolbar moves to the edit pattern as soon as any pick-list button is pressed, before
        ' anything is chosen.
        CRTBAR1.CR_SetBarra("00011")
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        ' The crPickLista type set here stays in force for an Index with no Case, such as 4 or 12,
        ' which reaches Ativa with no title or query set in this call.
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickLista
        PL1.Indice = Index

        Select Case Index
            Case 0 ' curso requerido
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickLista
                If HSIS.CustomID = "CST0068" Then
                    PL1.Titulo = "Ação de T&D"
                Else
                    PL1.Titulo = "Cursos"
                End If
                PL1.Campo1 = "crsCodCurso"
                PL1.Campo2 = "crsTituloCurso"
                ' Sql receives a table name followed by its WHERE clause, and the ordering clauses
                ' are set separately. Quotes inside each value are doubled, so a code like O'B
                ' stays inside its SQL literal.
                stTemp = "TRN_CURSO WHERE crsCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                stTemp = stTemp & " AND crsCodCurso <> '" & Replace(txCdCurso.Text, "'", "''") & "'"
                stTemp = stTemp & " AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
                ' The list shows enabled courses of the same company and never the course being
                ' edited. When the alternative option is chosen (Requerido False), the required
                ' course in lblCursoR is excluded too, so a course cannot be its own alternative.
                If Not Requerido Then
                    stTemp = stTemp & " AND crsCodCurso <> '" & Replace(lblCursoR.Caption, "'", "''") & "'"
                End If

                PL1.Sql = stTemp
                PL1.SqlOrdCod = "ORDER BY crsCodCurso ASC"
                PL1.SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"

            Case 1 'Categorias
                ' The crPickNORMAL cases pass only a short code in Sql rather than a table query.
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickNORMAL

                If HSIS.CustomID = "CST0068" Then
                    PL1.Titulo = "Categorias de Ação de T&D"
                Else
                    PL1.Titulo = "Categorias de Cursos"
                End If

                PL1.Sql = "NIVELCUR"
            Case 2 'Areas
                ' Only the areas list rechecks the insert privilege; without it the sub returns
                ' before Ativa.
                If Not CR_f76ChecaUsrPriv(T_Priv.CadCurso, crInsert, 0) Then
                    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickNORMAL
                PL1.Titulo = "Área de Atuação"
                PL1.Sql = "AREA"
            Case 3 ' habilidade
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickLista
                PL1.Titulo = "Habilidades Conhecimentos"
                PL1.Campo3 = "cadCodGrupoFator"
                PL1.Campo1 = "cadCodDetAssunto"
                PL1.Campo2 = "cadDenominacao"
                PL1.TituloCol3 = "Grupo Competência"
                PL1.TituloCol1 = "Código Fator"
                PL1.TituloCol2 = "Denominação"
                PL1.Sql = "HABILID"
                PL1.SqlOrdAlfa = "cadCodGrupoFator, cadDenominacao ASC"
                PL1.SqlOrdCod = "cadCodGrupoFator, cadCodDetAssunto ASC"
            Case 5 ' tecnica instrucional
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickNORMAL
                PL1.Titulo = "Formas de Treinamento"
                PL1.Sql = "FORMATRN"
            Case 6 ' Métodos e Técnicas
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickNORMAL
                PL1.Titulo = "Métodos e Técnicas"
                PL1.Sql = "METODTEC"
            Case 7 'tipo de treinamento
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickNORMAL
                PL1.Titulo = "Tipo de Treinamento"
                PL1.Sql = "TIPOTRN"
            Case 8 'fornecedores
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickLista
                PL1.Titulo = "Fornecedores"
                PL1.Campo1 = "frnCodPrestador"
                PL1.Campo2 = "frnRazaoSocial"
                PL1.TituloCol1 = "Código"
                PL1.TituloCol2 = "Denominação"
                ' Suppliers are filtered by P_EmpPrest rather than P_EmpCurso, and pick list 9
                ' uses the same company for the portfolio.
                PL1.Sql = "TRN_FORNECEDOR" & " WHERE frnCodEmpresa = '" & Replace(P_EmpPrest, "'", "''") & "'"
                PL1.SqlOrdAlfa = "frnCodPrestador ASC"
                PL1.SqlOrdCod = "frnRazaoSocial ASC"
            ' The portfolio depends on the supplier in txFornecedor. An empty supplier stops here
            ' with a message and sends focus back to that field.
            Case 9 'cursos externos(portfolio)
                'se não não tiver fornecedor definido sai
                If Trim(txFornecedor.Text) = "" Then
                    MsgBox6("Nenhum fornecedor selecionado!", MsgBoxStyle.Critical, "Aviso")
                    txFornecedor.SetFocus()
                    Exit Sub
                End If
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickLista
                PL1.Titulo = "Cursos Externos"
                PL1.Campo1 = "prtCodCurso"
                PL1.Campo2 = "prtTituloCurso"
                PL1.TituloCol1 = "Código"
                PL1.TituloCol2 = "Denominação"
                stTemp = "TRN_FORNECEDOR_PORTFOLIO "
                stTemp = stTemp & " WHERE prtCodEmpresa = '" & Replace(P_EmpPrest, "'", "''") & "'"
                stTemp = stTemp & " AND prtCodPrestador = '" & Replace(txFornecedor.Text, "'", "''") & "'"
                PL1.Sql = stTemp
                PL1.SqlOrdAlfa = "prtCodCurso ASC"
                PL1.SqlOrdCod = "prtTituloCurso ASC"
                Case 10 'Critério de Aprovação
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickNORMAL
                    PL1.Titulo = "Critério de Aprovação"
                    PL1.Campo1 = "cadCodDetAssunto"
                    PL1.Campo2 = "cadDenominacao"
                    PL1.TituloCol1 = "Código"
                    PL1.TituloCol2 = "Denominação"
                    PL1.Sql = "CRITAPRV"
                    PL1.SqlOrdAlfa = "cadDenominacao, cadCodDetAssunto ASC"
                    PL1.SqlOrdCod = "cadCodDetAssunto, cadDenominacao ASC"
                Case 11 ' público-alvo
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickNORMAL
                    PL1.Titulo = "Público Alvo"
                    PL1.Campo1 = "cadCodDetAssunto"
                    PL1.Campo2 = "cadDenominacao"
                    PL1.TituloCol1 = "Código"
                    PL1.TituloCol2 = "Denominação"
                    PL1.Sql = "PUBLALVO"
                    PL1.SqlOrdAlfa = "cadDenominacao, cadCodDetAssunto ASC"
                    PL1.SqlOrdCod = "cadCodDetAssunto, cadDenominacao ASC"

                Case 13
                    PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickNORMAL
                    PL1.Titulo = "Estados"
                    PL1.Sql = "TRCAEXSI"
        End Select
        PL1.Ativa()
    End Sub

    Private Sub cmdPrograma_Click() Handles cmdPrograma.Click
        f76CursoPrograma.Show(1, Nothing)
    End Sub

    ''' <summary>
    ''' SAI closes the screen, SALVA writes the course through oCrs (inserting it while lfModoEdicao
    ''' is 1, then updating it) and CANCELA drops the changes: a new course is cleared again, a
    ''' stored one read back.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any runtime error jumps to TrataErro, which shows it and resumes at Sai to restore the
        ' mouse pointer. The validation exits return before the pointer is changed.
        On Error GoTo TrataErro
        Dim i As Short
        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case "SALVA"
                ' Saving needs the insert privilege even for an existing course. After that, code,
                ' title and hours are checked in that order, and each failure shows its message
                ' and focuses the field.
                If Not CR_f76ChecaUsrPriv(T_Priv.CadCurso, crInsert, 0) Then Exit Sub
                If Trim(txCdCurso.Text) = "" Then
                    oErr.CR_Msg(13, 16, "Crítica")
                    txCdCurso.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenom.Text) = "" Then
                    oErr.CR_Msg(14, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                ' A blank hour load is saved as 0 rather than rejected; other non-numeric text,
                ' such as 12h, stops the save.
                If Trim(txQH.Text) = "" Then txQH.Text = "0"
                If Not IsNumeric6(txQH.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    txQH.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = 11
                With oCrs
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCdCurso.Text
                    .TituloCurso = txDenom.Text
                    .Categoria = txCateg.Text
                    .Area = txArea.Text
                    ' An internal course stores 0 and an external one stores 1.
                    .Interno = If(optTipo(0).Value, 0, 1)
                    .TipoEstrutura = liTipo
                    .CargaHoraria = CDbl(txQH.Text)
                    .NumeroVagas = Val(txNroVagas.Text)
                    ' The description is stored in twelve pieces of 250 characters and the observation
                    ' in four, in the order sMostraTela joins them.
                    .Descricao = Strings.Left(txDescricao.Text, 250)
                    ' For a 600-character description, Descricao holds characters 1-250,
                    ' Descricao1 holds 251-500, Descricao2 holds 501-600, and every later piece is
                    ' an empty string.
                    .Descricao1 = Mid(txDescricao.Text, 251, 250)
                    .Descricao2 = Mid(txDescricao.Text, 501, 250)
                    .Descricao3 = Mid(txDescricao.Text, 751, 250)
                    .Descricao4 = Mid(txDescricao.Text, 1001, 250)
                    .Descricao5 = Mid(txDescricao.Text, 1251, 250)
                    .Descricao6 = Mid(txDescricao.Text, 1501, 250)
                    .Descricao7 = Mid(txDescricao.Text, 1751, 250)
                    .Descricao8 = Mid(txDescricao.Text, 2001, 250)
                    .Descricao9 = Mid(txDescricao.Text, 2251, 250)
                    .Descricao10 = Mid(txDescricao.Text, 2501, 250)
                    .Descricao11 = Mid(txDescricao.Text, 2751)
                    .Observacao1 = Strings.Left(txObservacao.Text, 250)
                    .Observacao2 = Mid(txObservacao.Text, 251, 250)
                    .Observacao3 = Mid(txObservacao.Text, 501, 250)
                    .Observacao4 = Mid(txObservacao.Text, 751)
                    .FormaTreinamento = txFormaTreinamento.Text
                    .MetodoTecnica = txMetodoTreinamento.Text
                    .TipoTreinamento = txTipoTreinamento.Text
                    .Exigido = chkExigido.Value
                    .Habilitado = chkDesabilitado.Value
                    ' Both are stored 1-based, 0 meaning none chosen, as sMostraTela reads them.
                    .Treinamento = cbTreinamento.ListIndex + 1
                    ' Stored as the raw index, so 3-Anual at index 3 saves 3, the digit in its own
                    ' prefix.
                    .PeriodicidadeVencimento = cbPeriodicidadeVencimento.ListIndex
                    .codTreiCap = txcodTreiCap.Text
                    .modTreiCap = 0
                    ' The last checked option in each group wins and is stored 1-based, so the
                    ' third modality saves 3 and no selection saves 0; tpTreiCap works the same
                    ' way over five options.
                    For i = 0 To 2
                        If opModTreiCap(i).Value Then .modTreiCap = i + 1
                    Next i
                    .tpTreiCap = 0
                    For i = 0 To 4
                        If opTpTreiCap(i).Value Then .tpTreiCap = i + 1
                    Next i
                    ' Criterion and target audience are written only when TRN_CURSO has
                    ' crsCriterioAprov, the same test Form_Load uses to hide these fields.
                    If f77ExisteColunaTabela("TRN_CURSO", "crsCriterioAprov") Then
                        .CriterioAprov = txCriterioAprov.Text
                        .PublicoAlvo = txPublicoAlvo.Text
                    End If
                    ' lfModoEdicao is passed to Salva and also picks the audit word: 1 logs, for
                    ' example, Cursos/Inclui/Curso:ABC, and any other value logs
                    ' Cursos/Edita/Curso:ABC.
                    .Salva(lfModoEdicao)
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Cursos/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Curso:" & txCdCurso.Text)
                        ' An external course keeps its supplier in TRN_CURSO_EXTERNO, read back by sMostraTela.
                        If f77ExisteColunaTabela("TRN_CURSO_EXTERNO", "*") Then
                            oCursoExterno.CodEmpresa = P_EmpCurso
                            oCursoExterno.CodCurso = txCdCurso.Text
                            oCursoExterno.CodPrestador = txFornecedor.Text
                            ' The supplier link is written only for an external course with a
                            ' supplier code. Otherwise Exclui removes any stored link, so making a
                            ' course internal or blanking the supplier drops it.
                            If optTipo(1).Value And Trim(txFornecedor.Text) <> "" Then
                                oCursoExterno.Salva()
                            Else
                                oCursoExterno.Exclui()
                            End If
                        End If
                        ' Reading the course back leaves edit mode and opens the tabs keyed on its code.
                        T_crsCodCurso = txCdCurso.Text
                        sMostraTela(0)
                        ' A failed save (Retorno not 0) skips this block and leaves the toolbar in
                        ' its edit pattern.
                        CRTBAR1.CR_SetBarra("00022")
                    End If
                End With
            Case "CANCELA"
                ' While a new course is open, cancelling clears it with sMostraTela(1) under
                ' lfLoading, so the refilled controls don't switch the toolbar back. A stored
                ' course is reread with sMostraTela(0).
                If lfModoEdicao = 1 Then
                    lfLoading = True
                    sMostraTela(1)
                    lfLoading = False
                Else
                    sMostraTela(0)
                End If
                CRTBAR1.CR_SetBarra("00022")
        End Select
Sai:
        Me.MousePointer = 0
        Exit Sub
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        'abre banco de dados
        '==========================================================================================
        '|| Nome.......: Form_load
        '|| Finalidade.: sub de carga do formulário
        '|| Parâmetros.: Ø
        '|| Retorno....: Ø
        '=-----------------------------------------------------------------------------------------=
        setaHelpContextID(Me)
        ' Any error below is reported through CR_TrataErros, and then the form unloads.
        On Error GoTo Abertura

        CR_s76CenterForm(Me)
        CRTBAR1.CR_SetBarra("00022")

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        ' With Access the description is limited to 2000 characters, which fill only the first
        ' eight 250-character pieces at save time.
        If HSIS.BDClasse = crEnumDBClasse.ACCESS Then
            ' banco de dados ACCESS
            txDescricao.MaxLength = 2000
        End If

        ' Every data object gets the same connection and database class before use. oCrs names
        ' these properties BDConexao and BDClasse, while the others use BD and TipoBanco.
        With oCrs
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With oPreReq
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oCrsHab
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oTrnCrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oHabil
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oCargo
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oCursoExterno
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oCursoExtPortFolio
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        ' lfLoading stays set until the end of the load, so handlers that run during the changes
        ' below skip their toolbar updates. The default structure comes from
        ' T_Opcoes.CursoPorDisciplina.
        lfLoading = True
        If T_Opcoes.CursoPorDisciplina Then
            optEstrutura(0).Value = True
        Else
            optEstrutura(1).Value = True
        End If
        If HSIS.CustomID = "CST0027" Then
            frExigido.Visible = True
        Else
            frExigido.Visible = False
        End If

        cbTreinamento.AddItem("Palestra")
        cbTreinamento.AddItem("Integração")
        cbTreinamento.AddItem("Qualificação")
        cbTreinamento.AddItem("Treinamento Solda")
        cbTreinamento.AddItem("Trein. Solda Elétrica")
        ' -1 leaves the training type unselected, which SALVA stores as 0; the expiry combo starts
        ' at 0-Sem Controle Vcto.
        cbTreinamento.ListIndex = -1

        cbPeriodicidadeVencimento.AddItem("0-Sem Controle Vcto.")
        cbPeriodicidadeVencimento.AddItem("1-Trimestral")
        cbPeriodicidadeVencimento.AddItem("2-Semestral")
        cbPeriodicidadeVencimento.AddItem("3-Anual")
        cbPeriodicidadeVencimento.AddItem("4-Bienal")
        cbPeriodicidadeVencimento.AddItem("5-Trienal")
        cbPeriodicidadeVencimento.AddItem("6-Quadrienal")
        cbPeriodicidadeVencimento.AddItem("7-Quinquenal")
        cbPeriodicidadeVencimento.ListIndex = 0

        lblCateg.Caption = ""
        lblArea.Caption = ""
        lblFormaTreinamento.Caption = ""
        lblMetodoTecnica.Caption = ""
        lblTipoTreinamento.Caption = ""
        lblFornecedor.Caption = ""
        lblCriterioAprov.Caption = ""
        lblPublicoAlvo.Caption = ""

        ' Without the crsCriterioAprov column, the criterion and audience fields and their pick
        ' buttons are hidden, and the frame, tab and form are shortened to close the gap.
        If Not f77ExisteColunaTabela("TRN_CURSO", "crsCriterioAprov") Then
            fraInfoGeral.Top = 3585
            SSTab1.Height = 6570
            Me.Height = 8505
            lblCriterioAprovTit.Visible = False
            txCriterioAprov.Visible = False
            lblCriterioAprov.Visible = False
            cmdPlist(10).Visible = False
            lblPublicoAlvoTit.Visible = False
            txPublicoAlvo.Visible = False
            lblPublicoAlvo.Visible = False
            cmdPlist(11).Visible = False
        End If

        ' The doubled && in captions shows as a single ampersand, because one & marks an access
        ' key.
        If HSIS.CustomID = "CST0068" Then
            Me.Caption = "Ação de T&D"
            lblTitulo.Caption = "Manutenção de  Ação de T&&D."
            lblTituloDesc.Caption = "Permite a inclusão de nova Ação de T&&D"
            lblTitCodCurso.Caption = "Código Ação de T&&D"
            lblTitPkCurso.Caption = "Cód. Ação de T&&D"
            cmdPrograma.Caption = "Conteúdo Programático"
            SSTab3.TabCaption(0) = "Ojetivos da Ação de T&&D"
            lblCategoria.Caption = "Natureza"
            frEstrCurso.Caption = "Estrutura da Ação de T&&D"
            SSTab1.TabVisible(3) = True
            SSTab2.TabCaption(1) = "Ação de T&&D Requeridos"
            sMostraCargos()
        Else
            SSTab1.TabVisible(3) = False
        End If

        If HSIS.CustomID = "CST0139" Then
            SSTab3.TabCaption(1) = "Descrição para Certificado"
        End If

        ' T_crsModoAbre 1 opens a blank new course with tabs 1 and 2 disabled; any other value
        ' shows the stored course.
        If T_crsModoAbre = 1 Then
            If HSIS.CustomID = "CST0068" Then
                lblTitulo.Caption = "Inclusão de Ação de T&&D"
            Else
                lblTitulo.Caption = "Inclusão de Curso"
            End If

            SSTab1.TabEnabled(1) = False
            SSTab1.TabEnabled(2) = False
            sMostraTela(1)
        Else
            If HSIS.CustomID = "CST0068" Then
                lblTitulo.Caption = "Manutenção de Ação de T&&D"
            Else
                lblTitulo.Caption = "Manutenção de Curso"
            End If
            sMostraTela(0)
        End If
        ' A missing crsPeriodicidadeVencimento column only triggers a warning; the form still
        ' opens.
        If Not oModObj.CR_f77ExisteColunaTabela("TRN_CURSO", "crsPeriodicidadeVencimento") Then
            MsgBox6("Por favor, execute o serviço de atualização 784", MsgBoxStyle.Critical, "Crítica")
        End If
        lfLoading = False
        Exit Sub

Abertura:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        Unload6(Me)
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        ' With Save enabled, Yes clicks Save and cancels the close, so the form stays open after
        ' saving. No lets the close go ahead without saving.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalva) Then
            If MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
                Cancel = True
            End If
        End If
        ' IdGrauZero blocks closing whatever the answer to the save prompt.
        If IdGrauZero Then
            MsgBox6("Há competências/habilidades sem definição de grau. Defina um grau para todas as competências/habilidades!", MsgBoxStyle.Critical, "Crítica")
            Cancel = True
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        ' Errors are ignored, so the second child screen is still unloaded if unloading the first
        ' fails.
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Unload6(f76CursoDisciplina)
        Unload6(f76CursoPrograma)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cbPeriodicidadeVencimento_Click() Handles cbPeriodicidadeVencimento.Click
        ' Outside loading, a new expiry choice enables Save and Cancel directly rather than
        ' through CR_SetBarra.
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crBotaoHabilitado)
    End Sub

    Private Sub lstCargos_Click() Handles lstCargos.Click
        If lstCargos.ListCount = 0 Then
            Exit Sub
        End If
        lstCursos.Clear()
        lstHabil.Clear()
        ' Each item is read as code-name: "A12 - Analista" gives lsCodCargo A12 and lblCargo
        ' Analista, both trimmed. Skills and courses are then reloaded for that job.
        lsCodCargo = Trim(VB.Left(lstCargos.Text, InStr(lstCargos.Text, "-") - 1))
        lblCargo.Caption = Trim(Mid(lstCargos.Text, InStr(lstCargos.Text, "-") + 1))
        sMostraHabilidades()
        sMostraCursos()
    End Sub

    Private Sub opModTreiCap_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        'ativa botão salva
        CRTBAR1.CR_SetBarra("00011")
    End Sub

    Private Sub optCond_Click(ByRef Index As Short)
        ' Requerido is read by pick list 0 to decide whether the required course is excluded. The
        ' first option hides lblCursoR and the second shows it.
        If optCond(0).Value Then
            Requerido = True
            lblCursoR.Visible = False
        Else
            Requerido = False
            lblCursoR.Visible = True
        End If
    End Sub

    Private Sub optEstrutura_Click(ByRef Index As Short)
        ' liTipo is saved as TipoEstrutura. With 0, hours come from the disciplines, so txQH is
        ' locked and cmdDisciplinas is enabled; with 1, hours are typed and the programme screen
        ' is used.
        If optEstrutura(0).Value Then
            liTipo = 0
            txQH.Enabled = False
            cmdDisciplinas.Enabled = True
            cmdPrograma.Enabled = False
        Else
            liTipo = 1
            txQH.Enabled = True
            cmdDisciplinas.Enabled = False
            cmdPrograma.Enabled = True
        End If
        ' While lfModoEdicao is 1, neither button is available, whatever the structure.
        If lfModoEdicao = 1 Then
            cmdDisciplinas.Enabled = False
            cmdPrograma.Enabled = False
        End If
        ' The control states above are applied even while loading; only the toolbar change is
        ' skipped.
        If lfLoading Then Exit Sub
        'ativa botão salva
        CRTBAR1.CR_SetBarra("00011")
    End Sub

    Private Sub opTpTreiCap_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        'ativa botão salva
        CRTBAR1.CR_SetBarra("00011")
    End Sub

    Private Sub optTipo_Click(ByRef Index As Short)
        ' The supplier controls open only for an external course and only when the
        ' TRN_CURSO_EXTERNO check passes; the frame caption changes either way.
        If Index = 0 Then 'Interno
            txFornecedor.Enabled = False
            cmdPlist(8).Enabled = False
            cmdPlist(9).Enabled = False
            fraTipoCurso.Caption = "Curso Interno"
        Else 'Externo
            If f77ExisteColunaTabela("TRN_CURSO_EXTERNO", "*") Then
                txFornecedor.Enabled = True
                cmdPlist(8).Enabled = True
                cmdPlist(9).Enabled = True
            End If
            fraTipoCurso.Caption = "Curso Externo"
        End If
        ' A switch made by the user, not by loading code, marks the course as edited and then
        ' clears both the supplier code and the title.
        If lfLoading Then Exit Sub
        'ativa botão salva
        CRTBAR1.CR_SetBarra("00011")
        txFornecedor.Text = ""
        txDenom.Text = ""
    End Sub

End Class
