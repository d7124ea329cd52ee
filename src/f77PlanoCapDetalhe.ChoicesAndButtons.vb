' Event handlers and helpers that generate, list, print and delete the detail records of a
' capacitation plan, keyed by T_pcpCodPlano, T_pcpVersao and T_pcpRevisao. Each action copies form
' controls into a shared data object (oPlnCapDet, oHabil, oHblCrg or oEve), sets its key fields,
' then calls its methods and checks Retorno, where 0 means a current record or success. Shared
' form state such as liModoGera, liModoLimpa, liModoOper, llCodPessoa, lsCodEmpresa and
' liNroFilial is set by some handlers and read by others. Skill list entries use the text layout
' "code - name  - (group)", which cmdGera_Click parses back. Delete and change actions first check
' the user's privilege, and destructive ones also need a confirmation reply of 6 (Yes).
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods
Imports VBLibrary.VBRUN.MousePointerConstants
Imports VBLibrary.VBRUN.CheckBoxConstants
Imports VisualBasic6_Support

Partial Friend Class f77PlanoCapDetalhe
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Positions oEve on the event keyed by company P_EmpCurso plus the course and event codes
    ''' typed in the form, with TotalSet False. Nothing is returned, so callers only get the state
    ''' left in oEve.
    ''' </summary>
    Private Sub sSetEvento()
        With oEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = txCodCurso.Text
            .CodEvento = txCodEvento.Text
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then

            End If
        End With
    End Sub
    ''' <summary>
    ''' Reads every record of subject "HABILID" through oHabil and passes only those with a
    ''' non-empty CodGrupoFator to sInsereHabil. The hourglass cursor stays on for the whole scan.
    ''' </summary>
    Private Sub sMostraHabilidades()

        On Error GoTo L1

        Me.MousePointer = vbHourglass

        With oHabil
            .CodAssunto = "HABILID"
            .TotalSet = True
            .MontaSet(0)
            ' Read loop protocol used throughout the form: MontaSet loads the first record,
            ' Retorno 0 means a record is current, and LeProximo advances; any nonzero Retorno
            ' ends the loop.
            Do While .Retorno = 0
                If .CodGrupoFator <> "" Then sInsereHabil(.CodDetAssunto, .Denominacao, .CodGrupoFator)
                .LeProximo()
            Loop

        End With

' Both the normal end and the error handler's Resume come here, so the cursor is reset on either
' path.
L0:
        Me.MousePointer = vbDefault
        Exit Sub

L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Lista Habilidades", 0)
        Resume L0
    End Sub
    ''' <summary>
    ''' Returns False when the argument required by the current Opc is blank: option 1 needs a cargo
    ''' code and option 2 needs a lotação code. On failure it shows the message and switches SSTab1
    ''' to tab 1. Any other Opc value passes.
    ''' </summary>
    Private Function fCriticaArgOpc() As Boolean
        fCriticaArgOpc = True

        Select Case Opc
            Case 1
                If Trim(txSelCodCargo.Text) = "" Then
                    Call oErr.CR_Msg(446, vbCritical, "Crítica") '    Digite o código do cargo. 
                    Me.SSTab1.Tab = 1
                    fCriticaArgOpc = False
                End If
            Case 2
                If Trim(txCodLotacao.Text) = "" Then
                    Call oErr.CR_Msg(450, vbCritical, "Crítica")
                    Me.SSTab1.Tab = 1
                    fCriticaArgOpc = False
                End If
        End Select
    End Function
    ''' <summary>
    ''' Changing company resets the operation mode, clears the registration, name and plan tree,
    ''' refreshes both people lists and reloads the branch combo. An empty company combo leaves
    ''' everything untouched.
    ''' </summary>
    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
        Dim lbFilial As Boolean
        If Me.cbEmpresa.ListCount = 0 Then Exit Sub
        Call sSetModOper(0)
        With Me
            .txMatric.Text = ""
            .lblNome.Caption = ""
            .TVPlanos.Nodes.Clear()
            .cmdRestaura_Click()
            .cmdResturaVerif_Click()
        End With

        ' The company code is the text before the first "-", e.g. "12-Matriz" gives "12", so every
        ' combo entry is expected to contain a "-".
        lsCodEmpresa = Strings.Left(Me.cbEmpresa.Text, InStr(Me.cbEmpresa.Text, "-") - 1)

        ' The flag passed to TRN_sCarregaFiliais is True only when P_InsNumMatr is 1.
        If P_InsNumMatr = 1 Then
            lbFilial = True
        Else
            lbFilial = False
        End If

        oTRNObj.TRN_sCarregaFiliais(lsCodEmpresa, Me.cbFilial, lbFilial)


    End Sub
    ''' <summary>
    ''' "TODAS" maps to branch 0. Otherwise Val reads the leading number, e.g. "3 - Centro" gives 3,
    ''' and text with no leading digits also gives 0.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click
        'numero da filial
        If Me.cbFilial.Text = "TODAS" Then
            liNroFilial = 0
        Else
            liNroFilial = Val(cbFilial.Text)
        End If
    End Sub

    ''' <summary>
    ''' Fills List1 with the skills linked to cargo txCodCargo under company P_EmpCargo, each
    ''' pre-selected, in the "code - name  - (group)" layout. Returns how many were added, or -1
    ''' when an error stops the read.
    ''' </summary>
    Private Function fBuscaHabilCargo() As Short
        On Error GoTo L0
        Dim ii As Short

        List1.Clear()

        With oHblCrg
            .CodEmpresa = P_EmpCargo
            .CodCargo = txCodCargo.Text
            .TotalSet = True
            .MontaSet()
            ii = 0
            Do While .Retorno = 0
                List1.AddItem(.CodHabilConhecimento & " - " & .Denominacao & "  - (" & .CodGrupoFator & ")", -1)
                ' Items are appended at the end, so ii is always the index of the one just added
                ' and can be used to tick it.
                List1.Selected(ii) = True
                ii = ii + 1
                .LeProximo()
            Loop
        End With

        fBuscaHabilCargo = ii
        Exit Function


L0:
        fBuscaHabilCargo = -1
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Busca Habil. por Cargo")
    End Function
    ''' <summary>
    ''' The toolbar state string "000110" is applied only while T_pcpStatus is 0.
    ''' </summary>
    Private Sub cbPrioridade_Click() Handles cbPrioridade.Click
        If T_pcpStatus = 0 Then
            CRTBAR1.CR_SetBarra("000110")
        End If
    End Sub

    Private Sub cbPrioridade_KeyPress(ByRef KeyAscii As Short) Handles cbPrioridade.KeyPress
        ' Enter (13) has the same effect as clicking the priority combo.
        If KeyAscii = 13 Then
            If T_pcpStatus = 0 Then
                CRTBAR1.CR_SetBarra("000110")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Takes the person-type code before the first "-" and asks oFAD for the matching registration
    ''' grouping, which comes back in lsCodAgrupMatr. With On Error Resume Next, text without "-"
    ''' leaves lsCodTpPess empty and the lookup still runs.
    ''' </summary>
    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim ii As Short
        Dim lsCodTpPess As String = ""

        On Error Resume Next

        ii = InStr(Me.cbTpPess.Text, "-")
        lsCodTpPess = Strings.Left(Me.cbTpPess.Text, ii - 1)

        ii = oFAD.CR_fGetAgrupMatricula(lsCodTpPess, lsCodAgrupMatr)


    End Sub
    ''' <summary>
    ''' Toggling the checkbox discards the current skill list. cmdPList(5) is enabled only while the
    ''' checkbox is unchecked.
    ''' </summary>
    Private Sub chkHabilCargo_Click() Handles chkHabilCargo.Click
        'se habilidades serao somente as do cargo

        Me.List1.Clear()

        If Me.chkHabilCargo.Value = False Then
            Me.cmdPList(5).Enabled = True
        Else
            Me.cmdPList(5).Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' The caption names the order that will be used, and the people list is rebuilt at once in
    ''' that order.
    ''' </summary>
    Private Sub chkOrdem_Click() Handles chkOrdem.Click
        If Me.chkOrdem.Value = vbUnchecked Then
            Me.chkOrdem.Caption = "Ordem de Matrículas"
        Else
            Me.chkOrdem.Caption = "Ordem Alfabética"
        End If
        Me.cmdRestaura_Click()
    End Sub
    ''' <summary>
    ''' The caption shows which view of the plan is loaded, and sCarregaPlanos reloads the tree for
    ''' it.
    ''' </summary>
    Private Sub chkPlanoAcomp_Click() Handles chkPlanoAcomp.Click

        If Me.chkPlanoAcomp.Value = vbUnchecked Then
            Me.chkPlanoAcomp.Caption = "Plano Original"
        Else
            Me.chkPlanoAcomp.Caption = "Acompanhamento do Plano"
        End If

        Me.sCarregaPlanos()

    End Sub
    ''' <summary>
    ''' Same as chkOrdem_Click, but for the verification list.
    ''' </summary>
    Private Sub chkOrdemVerif_Click() Handles chkOrdemVerif.Click
        If Me.chkOrdemVerif.Value = vbUnchecked Then
            Me.chkOrdemVerif.Caption = "Ordem de Matrículas"
        Else
            Me.chkOrdemVerif.Caption = "Ordem Alfabética"
        End If
        Me.cmdResturaVerif_Click()

    End Sub
    ''' <summary>
    ''' Unchecking clears and disables the expiry date and month count. cmdGera_Click validates and
    ''' uses them only in mode 3 with this box checked.
    ''' </summary>
    Private Sub chkVerifVctoCurso_Click() Handles chkVerifVctoCurso.Click
        If Me.chkVerifVctoCurso.Value = vbUnchecked Then
            Me.txeDtVctoCurso.Text = ""
            Me.txeDtVctoCurso.Enabled = False
            Me.txMesesVcto.Text = ""
            Me.txMesesVcto.Enabled = False
        Else
            Me.txeDtVctoCurso.Enabled = True
            Me.txMesesVcto.Enabled = True
        End If

    End Sub
    Private Sub cmdDados_Click() Handles cmdDados.Click
        ' Shown modally (1), so this handler resumes only after the dialog closes.
        fIDPessoa.Show(1, Nothing)
    End Sub
    Private Sub cmdDemitidos_Click() Handles cmdDemitidos.Click
        ' The verification date must be valid before sLimpaDemitidos runs; otherwise message 22 is
        ' shown and focus returns to the date.
        If oLib.CR_fIsDate(Me.txeDataVerif.Text) = False Then
            Call oErr.CR_Msg(22, vbCritical, "Crítica")
            Me.txeDataVerif.SetFocus()
            Exit Sub
        End If

        Me.MousePointer = vbHourglass
        Call sLimpaDemitidos(Me.txeDataVerif.Text)
        Me.MousePointer = vbDefault

    End Sub
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        Dim ii As Short

        ' Unticks every entry of List2 without removing any.
        For ii = 0 To Me.List2.ListCount - 1
            List2.Selected(ii) = False
        Next

    End Sub
    ''' <summary>
    ''' Deletes the whole plan entry of person llCodPessoa via Exclui(0), without a skill code. Only
    ''' on success are the mode reset and the tree cleared. L1 is also reached when the user
    ''' declines or the delete fails, so the skill delete button is always disabled afterwards.
    ''' </summary>
    Private Sub cmdExcluiColab_Click() Handles cmdExcluiColab.Click
        If CR_f76ChecaUsrPriv(T_Priv.TrPlanoCap, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) = False Then Exit Sub
        If oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then GoTo L1

        Me.MousePointer = vbHourglass

        With oPlnCapDet
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .VERSAO = T_pcpVersao
            .Revisao = T_pcpRevisao
            .CodPessoa = llCodPessoa
            .Exclui(0)
            If .Retorno <> 0 Then GoTo L1
        End With
        Call sSetModOper(0)
        Me.TVPlanos.Nodes.Clear()
L1:
        Me.cmdExcluiHabil.Enabled = False
        Me.MousePointer = vbDefault

    End Sub

    ''' <summary>
    ''' Deletes a single skill, txCodHabil, of person llCodPessoa via Exclui(1). The tree is
    ''' reloaded only when Retorno is 0.
    ''' </summary>
    Private Sub cmdExcluiHabil_Click() Handles cmdExcluiHabil.Click

        If CR_f76ChecaUsrPriv(T_Priv.TrPlanoCap, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) = False Then Exit Sub

        If oErr.CR_Msg(12, 292, "Confirmação") = 6 Then
            Me.MousePointer = vbHourglass

            With oPlnCapDet
                .CodEmpresa = P_EmpCurso
                .CodPlanoCapacitacao = T_pcpCodPlano
                .VERSAO = T_pcpVersao
                .Revisao = T_pcpRevisao
                .CodPessoa = llCodPessoa
                .CodHabilConhecimento = txCodHabil.Text
                .Exclui(1)
                If .Retorno = 0 Then
                    Call sCarregaPlanos()
                End If
            End With
        End If
        ' Runs whether or not the user confirmed, so the button is disabled and the cursor reset
        ' either way.
        Me.cmdExcluiHabil.Enabled = False
        Me.MousePointer = vbDefault

    End Sub

    ''' <summary>
    ''' Adds skill records to the plan for a set of people chosen by liModoGera: 0 by cargo, 1 by
    ''' lotação range, 3 by cargo with a course check, 2 and above otherwise from the ticked people
    ''' in List3. Every record is written with Realizado 0, and BuscaChave is checked before
    ''' Salva(1) so existing records are never duplicated.
    ''' </summary>
    Private Sub cmdGera_Click() Handles cmdGera.Click
        Dim liVlrLote As Short = 0
        Dim liVlrMatr As Short = 0
        Dim liResult As Short = 0
        'valor do grau de precisao do laudo do lote
        'valor do grau recomendado no lote
        'valor do grau exigido no cargo

        Dim vcCodGrupo As String = ""
        Dim vcCodHabil As String = ""
        Dim i, ii, j, jj, lii As Short
        Dim llCodItemMatriz As Object = Nothing
        Dim ldMesesVcto As Short
        Dim lbAutoHabil As Boolean = False

        'Determina modo de geracao
        '   Pelo nivel de habilidades/conhecimentos do cargo OCUPANTE
        '    Pela nivel de habilidades/conhecimentos do cargo 
        'por lotacao
        '    por curso

        If CR_f76ChecaUsrPriv(T_Priv.TrPlanoCap, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) = False Then
            Exit Sub
        End If

        ' Mode 0 with accepted gap, an empty List1 and no cargo-only restriction: List1 is cleared
        ' and hidden behind List4, and sMostraHabilidades runs. lbAutoHabil records that this swap
        ' must be undone at the end.
        If liModoGera = 0 And Me.chkGapAceito.Value = vbChecked And Me.List1.ListCount = 0 And Me.chkHabilCargo.Value = vbUnchecked Then
            Me.List1.Visible = False
            Me.List4.Visible = True
            Me.List1.Clear()
            Call sMostraHabilidades()
            lbAutoHabil = True

        End If

        ' Generation needs at least one skill in List1 and at least one of them ticked.
        If List1.ListCount = 0 Then
            MsgBox6("É necessário pelo menos uma Habilidade/Conhecimento!", _
                        vbCritical, "Geração")
            Exit Sub
        End If
        'verificar se ha itens assinalados
        lii = 0
        For i = 0 To List1.ListCount - 1
            If List1.Selected(i) = True Then
                lii = 1
            End If
        Next
        If lii = 0 Then
            MsgBox6("É necessário pelo menos uma Habilidade/Conhecimento assinalada!", _
                        vbCritical, "Geração")
            Exit Sub
        End If

        'criticar combos
        If liModoGera = 0 Then 'por cargo do(OCUPANTE E SIMULADO)
            ' Mode 0 needs a cargo code only when skills are limited to those of the cargo.
            If chkHabilCargo.Value = 1 Then
                If Trim(txCodCargo.Text) = "" Then
                    i = oErr.CR_Msg(340, vbCritical, "Crítica") 'Informe Cargo
                    Exit Sub
                End If
            End If
        ElseIf liModoGera = 1 Then    'por lotação
            If txLotacI.Text = "" Then
                i = oErr.CR_Msg(24, vbInformation, "Crítica")    'codigo de lotacao nao pode ser nulo
                Me.cmdPList(6).SetFocus()
                Exit Sub
            End If

            ' A blank final lotação becomes the initial one, so one code alone gives a
            ' single-lotação range.
            If txLotacI.Text <> "" And txLotacF.Text = "" Then
                txLotacF.Text = txLotacI.Text
            End If

        ElseIf liModoGera = 3 Then 'por cargo ocupante E VENCIDOS POR CURSO
            ' Mode 3 always needs a course code. When the expiry check is on, it also needs a
            ' valid date and a numeric month count.
            If Trim(txCodCursoCargo.Text) = "" Then
                Call oErr.CR_Msg(24, vbCritical, "Crítica")
                Me.cmdPList(14).SetFocus()
                Exit Sub
            ElseIf chkVerifVctoCurso.Value = 1 Then
                If oLib.CR_fIsDate(txeDtVctoCurso.FormattedText) = False Then
                    Call oErr.CR_Msg(22, vbCritical, "Crítica")
                    Me.txeDtVctoCurso.SetFocus()
                    Exit Sub
                End If
                If IsNumeric6(txMesesVcto.Text) = False Then
                    Call oErr.CR_Msg(24, vbCritical, "Crítica")
                    Me.txMesesVcto.SetFocus()
                    Exit Sub
                End If

                ' The month count is negated so DateAdd6 goes back from the date, e.g. 15/06 with
                ' 12 months gives 15/06 of the year before. The result is the third argument of
                ' both expiry checks below.
                ldMesesVcto = txMesesVcto.Text * -1

                llCodItemMatriz = DateAdd6("m", ldMesesVcto, txeDtVctoCurso.FormattedText)
            End If
        End If


        Me.MousePointer = vbHourglass
        Call sSetModOper(0)
        With oPlnCapDet

            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .VERSAO = T_pcpVersao
            .Revisao = T_pcpRevisao

            ' Covers mode 2 and any mode above 3. Each ticked List3 entry carries its person code
            ' in ItemData.
            If liModoGera >= 2 And liModoGera <> 3 Then

                For lii = 0 To List3.ListCount - 1
                    If List3.Selected(lii) = True Then
                        llCodPessoa = List3.ItemData(lii)
                        ' In this branch every ticked entry in List1 is added for each ticked
                        ' person.
                        For i = 0 To List1.ListCount - 1
                            If List1.Selected(i) = True Then
                            .CodPessoa = llCodPessoa
                            .CodHabilConhecimento = Trim(Strings.Left(List1.List(i), InStr(List1.List(i), "-") - 1))
                            .Realizado = 0
                            If Not .BuscaChave() Then
                                .Salva(1)
                            End If
                            End If
                        Next i
                    End If
                Next lii

            Else 'modo : cargo atual, cargo simulado, lotacao  por col
                ' The other modes only set filter fields; BuscaPessoas then selects the people
                ' matching them.
                If liModoGera = 0 Then
                    .CodCargo = txCodCargo.Text
                ElseIf liModoGera = 1 Then
                    .CodLotInicial = txLotacI.Text
                    .CodLotFinal = txLotacF.Text
                ElseIf liModoGera = 3 Then
                    .CodCursoCargo = txCodCursoCargo.Text
                    .CodEmpCargo = P_EmpCargo
                    .CodEmpCurso = P_EmpCurso
                    ' With the course-group box ticked, mode 4 is sent to BuscaPessoas. It is set
                    ' back to 3 right after, so the checks in the loop and later clicks still see
                    ' mode 3.
                    If chkGrpCurso.Value = 1 Then
                        liModoGera = 4
                    End If
                End If
                'Le tabela com colabs ativos, selecionados, faltantes, por cargo atual, cargo simulado, lotacao
                .BuscaPessoas(lsCodEmpresa, liModoGera)
                If liModoGera = 4 Then
                    liModoGera = 3
                End If
                ' One pass per person returned by BuscaPessoas; each ticked skill of List1 is
                ' considered for that person.
                Do While .Retorno = 0
                    llCodPessoa = .CodPessoa
                    .CodPessoa = llCodPessoa
                    For j = 0 To List1.ListCount - 1
                        If List1.Selected(j) = True Then
                            ' Mode 3 with the expiry check adds the skill only when the check
                            ' returns False for the person. The group variant is used when
                            ' chkGrpCurso is ticked, the single-course one otherwise.
                            If liModoGera = 3 And chkVerifVctoCurso.Value = 1 Then
                                If chkGrpCurso.Value = 1 Then
                                    'veriifca grupo de cursos
                                    If T_fVerifVctoGrupoCurso(.CodPessoa, txCodCursoCargo.Text, llCodItemMatriz) = False Then
                                        .CodHabilConhecimento = Trim(Strings.Left(List1.List(j), InStr(List1.List(j), "-") - 1))
                                        .Realizado = 0
                                        If Not .BuscaChave() Then
                                            .Salva(1)
                                        End If
                                    End If

                                    'por curso
                                ElseIf T_fVerifVctoCurso(.CodPessoa, txCodCursoCargo.Text, llCodItemMatriz) = False Then
                                    .CodHabilConhecimento = Trim(Strings.Left(List1.List(j), InStr(List1.List(j), "-") - 1))
                                    .Realizado = 0
                                    If Not .BuscaChave() Then
                                        .Salva(1)
                                    End If
                                End If

                            ElseIf liModoGera = 0 And chkGapAceito.Value = 1 Then
                                'soma valor das Habils do cargo
                                ii = InStr(1, List1.List(j), "- (")
                                ' ii points at "- (" and jj at the next ")", so the group is the
                                ' text between them, e.g. "MEC01 - Mecânica  - (G2)" gives "G2".
                                ' The skill code is the trimmed text before the first "-", here
                                ' "MEC01". Skills with a blank group are skipped in this mode.
                                jj = InStr(ii + 1, List1.List(j), ")")
                                vcCodGrupo = Mid(List1.List(j), ii + 3, jj - (ii + 3))
                                vcCodHabil = Trim(Strings.Left(List1.List(j), InStr(List1.List(j), "-") - 1))

                                'se habilidade pertencer a um grupo fator:
                                If Trim(vcCodGrupo) <> "" Then
                                    'verifica valor do gap (grauMatr atual - grau lote)
                                    'busca grau do ocupante
                                    oModObj.CR_f76GetGrauCrl(.CodPessoa, vcCodGrupo, vcCodHabil, liVlrMatr)
                                    'busca grau de especif./necessidade do lote
                                    oModObj.CR_f76GetGrauEspecificacao(P_EmpCargo, .CodCargo, vcCodGrupo, vcCodHabil, liVlrLote, liResult)
                                    'GAP ACEITO 
                                    If liVlrMatr < liVlrLote - liResult Then
                                        'inclui grupo de habilidade
                                        .CodHabilConhecimento = Trim(Strings.Left(List1.List(j), InStr(List1.List(j), "-") - 1))
                                        ' Reached only when the person's grade liVlrMatr is below
                                        ' the required grade liVlrLote minus the accepted gap
                                        ' liResult, e.g. required 4, gap 1, grade 2: 2 < 3, so the
                                        ' skill is added.
                                        .Realizado = 0
                                        'determina prioridade
                                        If liVlrMatr = 0 Then
                                            lii = -3
                                        Else
                                            'resultado do gap
                                            lii = liVlrMatr - (liVlrLote - liResult)
                                        End If
                                        ' lii is the signed shortfall, always negative here, and a
                                        ' grade of 0 is forced to -3. With required 4 and gap 1:
                                        ' grade 2 gives -1, priority 2; grade 1 gives -2, priority
                                        ' 1; grade 0 gives priority 0.
                                        Select Case lii
                                            Case -2        'necessid. mais baixa(maior grau): prior. Compet. COMPLEMENTAR
                                                .Prioridade = 1 'media
                                            Case -1        'necessidade com grau mais elevado(menor grau)
                                                .Prioridade = 2 'baixa
                                            Case Else
                                                .Prioridade = 0 'critica
                                        End Select
                                        If Not .BuscaChave() Then
                                            .Salva(1)
                                        End If
                                    End If
                                End If
                            Else
                                ' Modes 0 without accepted gap, 1, and 3 without the expiry check
                                ' add every ticked skill unconditionally.
                                .CodHabilConhecimento = Trim(Strings.Left(List1.List(j), InStr(List1.List(j), "-") - 1))
                                .Realizado = 0
                                If Not .BuscaChave() Then
                                    .Salva(1)
                                End If
                            End If
                        End If
                    Next j
                    ' LeProximo(1) advances the person set opened by BuscaPessoas, not a MontaSet
                    ' read.
                    .LeProximo(1)
                Loop
            End If
        End With

        ' Undoes the List1/List4 swap made at the start and refills the list with
        ' sMostraHabilidades.
        If lbAutoHabil Then
            Me.List4.Visible = False
            Me.List1.Clear()
            Me.List1.Visible = True
            Call sMostraHabilidades()
        End If

        Me.MousePointer = vbDefault
    End Sub
    Private Sub cmdImpVerif_Click() Handles cmdImpVerif.Click

        ' Print errors are ignored, so the cursor is reset and EndDoc is reached even if a line
        ' fails.
        On Error Resume Next

        Me.MousePointer = vbHourglass

        Call Printer6.PrintLine("Colaboradores fora do Plano de Capacitação")
        Call Printer6.PrintLine("Plano : " & T_pcpCodPlano & " - " & T_pcpDenomPlano)
        ' Revision is padded to two digits, e.g. version 2, revision 3 prints "2.03".
        Call Printer6.PrintLine("Versão: " & T_pcpVersao & "." & _
            Format6(T_pcpRevisao, "0#", 0, 0))

        Call Printer6.PrintLine("")
        Dim i As Short
        ' Prints List3 exactly as shown, in its current order.
        For i = 0 To Me.List3.ListCount - 1
            Call Printer6.PrintLine(List3.List(i))
        Next i

        Call Printer6.EndDoc()
        Me.MousePointer = vbDefault

    End Sub

    ''' <summary>
    ''' Only prepares inclusion: include mode (liModoOper 1), the Incluir toolbar button held down,
    ''' and focus on the registration field. Nothing is saved here.
    ''' </summary>
    Private Sub cmdIncluiColab_Click() Handles cmdIncluiColab.Click
        If CR_f76ChecaUsrPriv(T_Priv.TrPlanoCap, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) = False Then Exit Sub
        Call sSetModOper(0)
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTB_Incluir, CRToolBar80.crEnumTBBotaoStatus.crTBBtFixo)
        liModoOper = 1
        Me.txMatric.SetFocus()
    End Sub
    ''' <summary>
    ''' Prepares inclusion of one skill: edit mode 1, the skill code enabled and focused, and
    ''' priority reset to the first combo entry.
    ''' </summary>
    Private Sub cmdIncluiHabil_Click() Handles cmdIncluiHabil.Click
        If CR_f76ChecaUsrPriv(T_Priv.TrPlanoCap, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) = False Then Exit Sub
        Call sSetModOper(1)
        liModoOper = 1
        Me.txCodHabil.Enabled = True
        Me.txCodHabil.SetFocus()
        Me.cbPrioridade.ListIndex = 0

    End Sub
    ''' <summary>
    ''' Removes plan records through LimpaPlano for the mode in liModoLimpa: mode 1 needs a cargo
    ''' code and mode 2 a lotação code. The skill range runs from txHCInicial to txHCFinal.
    ''' </summary>
    Private Sub cmdLimpa_Click() Handles cmdLimpa.Click

        On Error GoTo L2

        If Not CR_f76ChecaUsrPriv(T_Priv.TrPlanoCap, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then Exit Sub

        If liModoLimpa = 1 Then
            If Trim(txCdCargoLimp.Text) = "" Then
                Call oErr.CR_Msg(446, vbCritical, "Crítica") '    Digite o código do cargo. 
                Exit Sub
            End If
        ElseIf liModoLimpa = 2 Then
            If Trim(Me.txCdLotacLimp.Text) = "" Then
                Call oErr.CR_Msg(450, vbCritical, "Crítica")
                Exit Sub
            End If
        End If

        ' A blank final skill code becomes the initial one, limiting the clean-up to that single
        ' code.
        If Trim(Me.txHCFinal.Text) = "" Then
            Me.txHCFinal.Text = Me.txHCInicial.Text
        End If

        If oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then Exit Sub

        Me.MousePointer = vbHourglass
        Call sSetModOper(0)

        ' Both verification lists are emptied before the delete, since their contents may no
        ' longer match the plan.
        Me.List2.Clear() 'Verificação
        Me.List3.Clear() 'Verificação

        With oPlnCapDet

            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .VERSAO = T_pcpVersao
            .Revisao = T_pcpRevisao


            ' The code argument is the cargo in mode 1 and the lotação in any other mode.
            If .LimpaPlano(liModoLimpa, If(liModoLimpa = 1, Me.txCdCargoLimp.Text, Me.txCdLotacLimp.Text), _
                               Me.txHCInicial.Text, Me.txHCFinal.Text) Then
            End If
        End With

L1:
        Me.MousePointer = vbDefault
        Exit Sub
' Errors are reported, then Resume L1 resets the cursor.
L2:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Limpeza")
        Resume L1

    End Sub


End Class
