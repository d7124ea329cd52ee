Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Relatórios (J42–J53): each selection screen from MDITrein's menu, filled as a user does (pick
''' lists answered in their dialog), printed; the report stand-in's file holds the selection formula
''' and formulas built from the fields. One mistake a screen checks: its message and no report.
''' </summary>
Public Class RelatoriosTests
    ''' <summary>The test rows of company 001 the report screens list and pick.</summary>
    Private Shared Sub Dados()
        ' Test rows are told apart by codes starting with L, so each delete removes only them,
        ' including rows a single test adds. This runs before the inserts below so that running
        ' Dados again, or rerunning the tests, does not insert duplicate keys.
        Banco.Executa("DELETE FROM TRN_CURSO WHERE crsCodCurso LIKE 'L%'")
        Banco.Executa("DELETE FROM TRN_PLANOCAP_HEADER WHERE capCodPlanoCapacitacao LIKE 'L%'")
        Banco.Executa("DELETE FROM LOTACAO WHERE lotCodLotacao LIKE 'L%'")
        ' Two courses of company 001 in different areas: L01 in area LA and L02 in area LB. The
        ' tests use them as a course range L01 to L02 and, through area LA, as an area filter.
        Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso, crsArea, crsHabilitado) VALUES ('001', 'L01', 'Curso L01', 'LA', 0), ('001', 'L02', 'Curso L02', 'LB', 0)")
        ' Plan LP1 has version 1 and revision 2. Those numbers come back as the screen's version
        ' and revision fields and as htrVersaoPlano = 1 and htrRevisaoPlano = 2 in the selection
        ' formula.
        Banco.Executa("INSERT INTO TRN_PLANOCAP_HEADER (capCodEmpresa, capCodPlanoCapacitacao, capVersao, capRevisao, capDenominacao, capStatus) VALUES ('001', 'LP1', 1, 2, 'Plano L', 1)")
        ' Both lotações carry 0 in lotHabilitado, the value the listed rows have. The row inserted
        ' with 1 in the extra-plan test is left out of the pick list.
        Banco.Executa("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', 'L10', 'Lotação L10', 0), ('001', 'L20', 'Lotação L20', 0)")
    End Sub

    ''' <summary>Picks the row whose code is codigo in the list a pick button opens.</summary>
    Private Shared Sub Escolhe(ByVal botao As Button, ByVal codigo As String)
        ' The answer has to be registered before the click, because the click opens the pick list
        ' as a modal dialog and control would not come back here until it closed.
        Programa.Escolhe(codigo)
        botao.PerformClick()
        ' Pumping lets the dialog's choice reach the screen's fields and labels before the caller
        ' asserts on them.
        UI.Pump()
    End Sub

    ''' <summary>Prints (the toolbar's IMPRIME) and returns what the stand-in wrote for the report,
    ''' or Nothing when nothing was written.</summary>
    Private Shared Function Imprime(ByVal tela As Form, ByVal relatorio As String) As String
        ' The earlier output is removed first. A missing file then means this print wrote nothing;
        ' without the delete, a file left by an earlier print would be returned instead.
        BibliotecaTests.ApagaRelatorio(relatorio)
        Programa.Clica(tela, "IMPRIME")
        ' This is the same path Programa.Relatorio reads: the external report name with its
        ' extension changed to .txt.
        Dim arquivo = IO.Path.ChangeExtension(CR77Lib.CR_f76MontaNomeExterno(relatorio), ".txt")
        Return If(IO.File.Exists(arquivo), IO.File.ReadAllText(arquivo), Nothing)
    End Function

    ''' <summary>Prints expecting the screen's own message and no report; returns the message.</summary>
    Private Shared Function Recusa(ByVal tela As Form, ByVal relatorio As String) As String
        ' The message count is taken before printing so that exactly one new message can be
        ' required. The OK answer is queued ahead of the click so that the screen's message box
        ' closes by itself.
        Dim antes = UI.Messages.Count
        UI.AnswerMsgBox(DialogResult.OK)
        Assert.Null(Imprime(tela, relatorio))
        Assert.Equal(antes + 1, UI.Messages.Count)
        Return UI.Messages.Last()
    End Function

    ''' <summary>Types a date into a masked box, as a user does (entering the box sets its mask).</summary>
    Private Shared Sub Digita(ByVal caixa As VBLibrary.VB6MaskEdBox, ByVal texto As String)
        ' The box is focused and the queue pumped before the text is set, so the text is typed
        ' under the mask the box sets when it is entered.
        caixa.Focus()
        UI.Pump()
        caixa.Text = texto
    End Sub

    <Fact>
    Public Sub TreinamentosCompletoEResumo()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   ' Item 0 of the reports menu opens the complete-training screen. The cast fails
                   ' if any other form became the active child.
                   Dim c = CType(Programa.Menu("mnuRelOpc", 0), f76RelatTreinCompleto)
                   ' Nothing is filled yet, so the first refusal names the missing plan.
                   Assert.Contains("Informe o plano de capacitação", Recusa(c, "rttrcp"))
                   ' Picking LP1 fills the plan code, name, version and revision from the row
                   ' Dados inserted.
                   Escolhe(c.cmdPList(3), "LP1")
                   Assert.Equal({"LP1", "Plano L", "1", "2"}, {c.txCodPlano.Text, c.lblPlano.Caption, c.txVersao.Text, c.txRevisao.Text})
                   Escolhe(c.cmdPList(0), "L01")
                   Escolhe(c.cmdPList(1), "L02")
                   Digita(c.txeDataInicio, "01/03/2024")
                   ' 28/02/2024 falls before the start 01/03/2024, so the print is refused.
                   Digita(c.txeDataFinal, "28/02/2024")
                   Assert.Contains("A data final é anterior à data inicial", Recusa(c, "rttrcp"))
                   Digita(c.txeDataFinal, "31/12/2024")
                   ' Dates typed as dd/mm/yyyy come back as Date(y,m,d): 01/03/2024 becomes
                   ' Date(2024,3,1). The double space after "to" and the final line feed must
                   ' match exactly, so no further condition may follow the date range.
                   Dim rel = Imprime(c, "rttrcp")
                   Assert.Contains("Seleção: {TRN_HIST_TREINAMENTO.htrCodEmpresa} = '001' AND {TRN_HIST_TREINAMENTO.htrCodPlanoCapacitacao} = 'LP1'" &
                                   " AND {TRN_HIST_TREINAMENTO.htrVersaoPlano} = 1 AND {TRN_HIST_TREINAMENTO.htrRevisaoPlano} = 2" &
                                   " AND {TRN_EVENTO.eveCodCurso} >= 'L01' AND {TRN_EVENTO.eveCodCurso} <= 'L02'" &
                                   " AND {TRN_EVENTO.eveDataInicio} in Date(2024,3,1) to  Date(2024,12,31)" & vbLf, rel)
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
                   ' The period formula keeps the date as it was typed, not as a Date(...)
                   ' expression.
                   Assert.Contains("Fórmula 1: PeriodoInic= '01/03/2024'", rel)
                   ' The end-course formula joins the code and the title with a hyphen.
                   Assert.Contains("Fórmula 5: CursoFn= 'L02-Curso L02'", rel)
                   Assert.Contains("Fórmula 6: PlanoVR= 'Plano: LP1   Versão: 1   Revisão: 2'", rel)
                   Programa.Clica(c, "SAI")

                   ' The summary: a lotação range by end date.
                   Dim r = CType(Programa.Menu("mnuRelOpc", 1), f76RelatTreinResumo)
                   ' On this screen the pick buttons are the cmdPLst array. Index 3 picks the
                   ' plan, indices 0 and 1 pick the lotação start and end.
                   Escolhe(r.cmdPLst(3), "LP1")
                   Digita(r.txeDataInicio, "01/03/2024")
                   Digita(r.txeDataFinal, "31/03/2024")
                   Escolhe(r.cmdPLst(0), "L10")
                   ' A lotação start without an end is refused.
                   Assert.Contains("Conteúdo inválido ou não informado", Recusa(r, "rttrrs"))
                   Escolhe(r.cmdPLst(1), "L20")
                   ' With this box cleared, the date range applies to eveDataTermino in the
                   ' selection, where the complete report used eveDataInicio.
                   r.chkData.Value = 0
                   rel = Imprime(r, "rttrrs")
                   ' In this range there is no space between >= or <= and the quoted code, unlike
                   ' the course range of the complete report, and the assertion depends on that
                   ' exact text.
                   Assert.Contains("{TRN_HIST_TREINAMENTO.htrRevisaoPlano} = 2 AND {TRN_EVENTO.eveDataTermino} in Date(2024,3,1) to  Date(2024,3,31)" &
                                   " AND {TRN_HIST_TREINAMENTO.htrCodLotacao} >='L10' AND {TRN_HIST_TREINAMENTO.htrCodLotacao} <='L20'" & vbLf, rel)
                   Assert.Contains("Fórmula 3: LotInic= 'L10-Lotação L10'", rel)
                   Assert.Contains("Fórmula 4: LotFinal= 'L20-Lotação L20'", rel)
               End Sub)
    End Sub

    <Fact>
    Public Sub AperfeicoamentoENecessidadesDeCapacitacao()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Pessoas()

                   Dim a = CType(Programa.Menu("mnuRelOpc", 2), f76RelatAperfProfissional)
                   ' The company list starts on 001, the company Programa.Principal chose.
                   Assert.StartsWith("001 - ", a.cbEmpresa.Text)
                   ' The person type is chosen by the "LF-" prefix of its item. First throws when
                   ' Pessoas has not inserted type LF.
                   a.cbTpPess.ListIndex = Enumerable.Range(0, a.cbTpPess.ListCount).First(Function(i) a.cbTpPess.List(i).StartsWith("LF-"))
                   Escolhe(a.cmdPLst(2), "8841")
                   ' Registration 8842 is the end of the range, and its name label shows the name
                   ' Pessoas gave it.
                   Escolhe(a.cmdPLst(3), "8842")
                   Assert.Equal("L Bruno", a.lblMatrF.Caption)
                   Escolhe(a.cmdPLst(1), "L10")
                   ' Here only the lotação end (index 1) is set, and that is refused as well.
                   Assert.Contains("Conteúdo inválido ou não informado", Recusa(a, "rtappr"))
                   Escolhe(a.cmdPLst(0), "L10")
                   Dim rel = Imprime(a, "rtappr")
                   ' mteNroFilial = 1 and mteCodAgrupMatr = 'LG' come from the branch and from the
                   ' grouping of type LF inserted by Pessoas. Registrations are compared unquoted
                   ' (>=8841), while lotações are quoted. One lotação picked for both ends gives
                   ' L10 to L10.
                   Assert.Contains("Seleção: {MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'" &
                                   " AND {MATRICULA_EXTERNA.mteNroFilial} = 1 AND {MATRICULA_EXTERNA.mteCodAgrupMatr} = 'LG' and {MATRICULA_EXTERNA.mteCandidato} = 0" &
                                   " AND {MATRICULA_EXTERNA.mteNroMatrExterno} >=8841 AND {MATRICULA_EXTERNA.mteNroMatrExterno} <=8842" &
                                   " AND {PESSOA_FUNC.pfuCodLotacao} >='L10' AND {PESSOA_FUNC.pfuCodLotacao} <='L10'" & vbLf, rel)
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
                   ' MatrF is written as a number, without quotes.
                   Assert.Contains("Fórmula 2: MatrF= 8842", rel)
                   ' A start number typed as text, with no end: refused, not put in the formula.
                   a.txMatrI.Text = "L1"
                   ' With an empty end and a start of "L1", which is not a number, the print is
                   ' refused, not turned into a formula.
                   a.txMatrF.Text = ""
                   Assert.Contains("Conteúdo inválido ou não informado", Recusa(a, "rtappr"))
                   Programa.Clica(a, "SAI")

                   ' Necessidades: a lotação range of the company chosen in the list.
                   Dim n = CType(Programa.Menu("mnuRelOpc", 3), f76RelatNecessCapat)
                   Escolhe(n.cmdPLst(0), "L10")
                   ' The Necessidades screen also refuses a lotação start without an end.
                   Assert.Contains("Conteúdo inválido ou não informado", Recusa(n, "rtlvnc"))
                   Escolhe(n.cmdPLst(1), "L20")
                   rel = Imprime(n, "rtlvnc")
                   Assert.Contains("Seleção: {MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'" &
                                   " AND {PESSOA_FUNC.pfuCodLotacao} >='L10' AND {PESSOA_FUNC.pfuCodLotacao} <='L20'" & vbLf, rel)
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
                   ' Unlike the other screens, this screen's LotFinal formula holds only the code,
                   ' not code-name.
                   Assert.Contains("Fórmula 2: LotFinal= 'L20'", rel)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExtraPlanoComLotacaoEscolhidaEReceitasDespesas()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   ' L30 is disabled and L40 belongs to another company code. Neither may appear
                   ' in the pick list asserted below. Their L codes let the next Dados delete
                   ' them.
                   Banco.Executa("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', 'L30', 'Lotação desabilitada', 1), ('L02', 'L40', 'Lotação de outra empresa', 0)")
                   Dim e = CType(Programa.Menu("mnuRelOpc", 4), f76RelatTreinExtraPlanoB)
                   ' With no dates typed, the first refusal is about the date.
                   Assert.Contains("Data inválida", Recusa(e, "rttrex"))
                   Digita(e.txeDataInicio, "01/01/2024")
                   Digita(e.txeDataFinal, "30/06/2024")
                   ' The lotação pick lists the enabled LOTACAO rows of P_EmpLotac; the one picked
                   ' comes back to the screen's fields.
                   Dim listadas As New List(Of String)
                   ' A handler of its own is used here instead of Programa.Escolhe. It records
                   ' every listed row as code|description before selecting L20, so the test can
                   ' check what was offered.
                   UI.OnShown(Of CRPLst80.PLLista)(Sub(p)
                                                        For Each it As ListViewItem In p.Lista.Items
                                                            listadas.Add(it.Text & "|" & it.SubItems(1).Text)
                                                            it.Selected = (it.Text = "L20")
                                                        Next
                                                        p.Seleciona.PerformClick()
                                                    End Sub)
                   e.cmdPLst(0).PerformClick()
                   UI.Pump()
                   ' Only rows whose code starts with L are compared, so other lotações in the
                   ' database do not affect the check.
                   Assert.Equal({"L10|Lotação L10", "L20|Lotação L20"}, listadas.Where(Function(l) l.StartsWith("L")).ToArray())
                   Assert.Equal("L20", e.txLotacI.Text)
                   Assert.Equal("Lotação L20", e.lblLotacInicial.Caption)
                   Dim rel = Imprime(e, "rttrex")
                   ' Only the start pick was used, yet the selection runs from L20 to L20. This
                   ' screen fills the end from the start instead of refusing.
                   Assert.Contains("Seleção: {TRN_HIST_TREINAMENTO.htrCodEmpresa} = '001' AND {TRN_EVENTO.eveDataInicio} in Date(2024,1,1) to  Date(2024,6,30)" &
                                   " AND {TRN_HIST_TREINAMENTO.htrCodLotacao} >='L20' AND {TRN_HIST_TREINAMENTO.htrCodLotacao} <='L20'" & vbLf, rel)
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
                   Assert.Contains("Fórmula 3: LotInic= 'L20-Lotação L20'", rel)
                   Programa.Clica(e, "SAI")

                   ' Receitas/Despesas: an account range of the receipts.
                   Banco.Executa("DELETE FROM TRN_CONTA_TREINAMENTO WHERE tctNroLancamento BETWEEN 8850 AND 8859")
                   Banco.Executa("INSERT INTO TRN_CONTA_TREINAMENTO (tctNroLancamento, tctDescricao, tctTipoLancamento) VALUES (8851, 'L Inscrições', 1), (8852, 'L Apostilas', 1)")
                   Dim d = CType(Programa.Menu("mnuRelOpc", 5), f76RelatTreinRecDesp)
                   Digita(d.txeDataInicio, "01/07/2024")
                   Digita(d.txeDataFinal, "30/06/2024")
                   ' 01/07/2024 is after 30/06/2024, so the print is refused.
                   Assert.Contains("A data final é anterior à data inicial", Recusa(d, "rtdrtr"))
                   ' Only the start changes here; the end stays 30/06/2024 from the earlier
                   ' typing.
                   Digita(d.txeDataInicio, "01/01/2024")
                   Escolhe(d.cmdPLst(0), "8851")
                   Escolhe(d.cmdPLst(1), "8852")
                   Assert.Equal("L Apostilas", d.lblContaFinal.Caption)
                   ' Type index 1 shows up as formula TpRel= 2 and as tceTipoLancamento = 'R' in
                   ' the selection asserted below.
                   d.cbTpConta.ListIndex = 1
                   rel = Imprime(d, "rtdrtr")
                   Assert.Contains("Seleção: {TRN_EVENTO.eveCodEmpresa} = '001' AND {TRN_EVENTO.eveDataTermino} in Date(2024,1,1) to  Date(2024,6,30)" &
                                   " AND {TRN_CUSTO_EVENTO.tceNroLancamento} >=8851 AND {TRN_CUSTO_EVENTO.tceNroLancamento} <=8852" &
                                   " AND {TRN_CUSTO_EVENTO.tceTipoLancamento} = 'R'" & vbLf, rel)
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
                   Assert.Contains("Fórmula 5: TpRel= 2", rel)
               End Sub)
    End Sub

    ''' <summary>Ticks the item of a check list whose text starts with codigo.</summary>
    Private Shared Sub Marca(ByVal lista As VBLibrary.VB6CheckedListBox, ByVal codigo As String)
        ' Items are matched by prefix, and First throws if none matches. Callers therefore end the
        ' code with its separator: "L1 " would otherwise also match an item for L10.
        lista.Selected(Enumerable.Range(0, lista.ListCount).First(Function(i) lista.List(i).StartsWith(codigo))) = True
    End Sub

    <Fact>
    Public Sub ColaboradoresTreinadosENaoTreinados()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Pessoas()
                   Dim t = CType(Programa.Menu("mnuRelOpc", 6), f76RelatColabNaoTreinadosNv)
                   ' The separators differ by list: courses use code-, while lotações and
                   ' positions use a space after the code.
                   Marca(t.LstCurso, "L01-")
                   Marca(t.LstLotacao, "L10 ")
                   Marca(t.LstCargo, "L1 ")
                   Digita(t.mskDtAdmI, "01/01/2020")
                   ' Only the admission start date is typed, so the print is refused.
                   Assert.Contains("Data inválida", Recusa(t, "rtntcr"))
                   Digita(t.mskDtAdmF, "31/12/2023")
                   ' Not trained, by the position x course links: the courses in the main report,
                   ' the people in its subreport.
                   Dim rel = Imprime(t, "rtntcr")
                   ' Only the course filter goes to the main report. The lotação, position and
                   ' admission range go to the subreport's selection, on the indented line after
                   ' its name.
                   Assert.Contains("Seleção: {TRN_CURSO.crsCodEmpresa} = '001' AND {TRN_CURSO.crsCodCurso} In ['L01']" & vbLf, rel)
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
                   Assert.Contains("Sub-relatório: rtntre2.rpt" & vbLf & "  Seleção: {MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {PESSOA_FUNC.pfuCodLotacao} In ['L10']" &
                                   " AND {PESSOA_FIS_FUNC.pffCodCargo} In ['L1'] AND ({PESSOA_FUNC.pfuDtInicioContrato} >= Date(2020,1,1)" &
                                   " AND {PESSOA_FUNC.pfuDtInicioContrato} <= Date(2023,12,31))" & vbLf, rel)
                   ' Trainings by course, of every situation but "Em Andamento", in a period.
                   t.opColNTrein(1).Value = True
                   t.SSTab1.Tab = 7
                   UI.Pump()
                   ' All situations are marked, then item 0 is cleared. The five left show as
                   ' Situacao In [1,2,3,4,5].
                   t.cmdMarca(7).PerformClick()
                   t.lstSitCurso.Selected(0) = False
                   Digita(t.mskDtCursoI, "01/01/2024")
                   Digita(t.mskDtCursoF, "30/06/2024")
                   rel = Imprime(t, "rttrcr")
                   Assert.Contains("{TRN_CURSO.crsCodCurso} In ['L01'] AND {CRL_TREINAMENTO.Situacao} In [1,2,3,4,5] AND", rel)
                   Assert.Contains("AND ({TRN_EVENTO.eveDataInicio} >= Date(2024,1,1) AND {TRN_EVENTO.eveDataInicio} <= Date(2024,6,30))" & vbLf, rel)
                   ' In this report the company name is formula 1, not 0.
                   Assert.Contains("Fórmula 1: NomEmpr= 'Empresa Exemplo'", rel)
                   Assert.Contains("Fórmula 3: Cursos= 'Cursos: 01/01/2024 a 30/06/2024'", rel)
               End Sub)
    End Sub

    <Fact>
    Public Sub ColaboradorApagadoDoSeletorSaiDoRelatorio()
        UI.Run(Sub()
                   Programa.Principal()
                   Pessoas()
                   Dim t = CType(Programa.Menu("mnuRelOpc", 6), f76RelatColabNaoTreinadosNv)
                   ' Registration 8841 also has person code 8841 in Pessoas, so the asserted
                   ' mteCodPessoa=8841 holds whichever of the two the selector passes on.
                   ParticipantesTests.Matricula(t.CRMATR1, "8841")
                   Assert.Contains("{MATRICULA_EXTERNA.mteCodPessoa}=8841", Imprime(t, "rtntcr"))
                   ' Emptying the box leaves no person chosen.
                   ParticipantesTests.Matricula(t.CRMATR1, "")
                   ' After the box is emptied, the same print must carry no person condition at
                   ' all.
                   Assert.DoesNotContain("mteCodPessoa", Imprime(t, "rtntcr"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TodasAsEmpresasNaoSaoOferecidasAUsuarioComRestricao()
        UI.Run(Sub()
                   Programa.Principal()
                   ' User name, level and P_EmpCurso are shared by every test that reuses the
                   ' started program, so they are saved here and restored in Finally.
                   Dim usuario = CR77LibLogin.HSIS.UsrNome, nivel = CR77LibLogin.HSIS.UsrNivel, empCurso = CR77Lib.P_EmpCurso
                   ' The link row is deleted first so the insert can be rerun. The ? takes the
                   ' current company code as a parameter.
                   Banco.Executa("DELETE FROM SIS_USUARIO_EMPRESA WHERE CodUsuario = 'L9USER'")
                   Banco.Executa("INSERT INTO SIS_USUARIO_EMPRESA VALUES ('L9USER', ?, 1)", CR77LibLogin.HSIS.CodEmpresa)
                   Try
                       ' The shared course company offers every company's people, but not to a user restricted in this one.
                       CR77Lib.P_EmpCurso = "000"
                       CR77LibLogin.HSIS.UsrNome = "L9USER" : CR77LibLogin.HSIS.UsrNivel = 1
                       Dim t = CType(Programa.Menu("mnuRelOpc", 6), f76RelatColabNaoTreinadosNv)
                       ' A restricted user is not allowed to choose the general, all-company
                       ' option.
                       Assert.False(t.chkGeral.Enabled)
                   Finally
                       CR77LibLogin.HSIS.UsrNome = usuario : CR77LibLogin.HSIS.UsrNivel = nivel
                       CR77Lib.P_EmpCurso = empCurso
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ColaboradoresTreinadosDoClienteCST0139PorArea()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Banco.Executa("DELETE FROM AREA WHERE cadCodDetAssunto LIKE 'L%'")
                   Banco.Executa("INSERT INTO AREA (cadCodDetAssunto, cadDenominacao) VALUES ('LA', 'Área LA'), ('LB', 'Área LB')")
                   ' With CustomID set, the same menu item opens the DP screen; the cast checks
                   ' that. It is reset in Finally so that later tests get the standard screen.
                   CR77LibLogin.HSIS.CustomID = "CST0139"
                   Try
                       Dim t = CType(Programa.Menu("mnuRelOpc", 6), f76RelatColabNaoTreinadosDP)
                       ' Option 3 together with the areas tab gives the by-area title asserted
                       ' below.
                       t.opColNTrein(3).Value = True
                       UI.Pump()
                       t.SSTabFiltros.Tab = 1
                       UI.Pump()
                       t.lstAreas.Selected(Enumerable.Range(0, t.lstAreas.ListCount).First(Function(i) t.lstAreas.List(i).StartsWith("LA-"))) = True
                       Digita(t.mskDtCursoI, "01/01/2024")
                       ' Only the course start date is typed, so the print is refused.
                       Assert.Contains("Data inválida", Recusa(t, "rtctre"))
                       Digita(t.mskDtCursoF, "30/06/2024")
                       Dim rel = Imprime(t, "rtctre")
                       Assert.Contains("Seleção: {MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {TRN_CURSO.crsArea} In ['LA']" &
                                       " AND ({TRN_EVENTO.eveDataInicio} >= Date(2024,1,1) AND {TRN_EVENTO.eveDataInicio} <= Date(2024,6,30))" & vbLf, rel)
                       Assert.Contains("Fórmula 0: TitRelat = 'Treinamentos por Área de Conhecimento'", rel)
                       ' OptQbr is written without quotes and is 0 here.
                       Assert.Contains("Fórmula 1: OptQbr = 0", rel)
                   Finally
                       CR77LibLogin.HSIS.CustomID = ""
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ColaboradoresTreinadosDoClienteCST0139PorLocal()
        UI.Run(Sub()
                   Programa.Principal()
                   Banco.Executa("DELETE FROM TRN_LOCAL WHERE locCodLocal LIKE 'L%'")
                   Banco.Executa("INSERT INTO TRN_LOCAL (locCodLocal, locDenominacao) VALUES ('LS1', 'Sala L1'), ('LS2', 'Sala L2')")
                   ' Here the customer comes through a restart with a settings file, not by
                   ' setting CustomID directly. ComoCliente restarts with the earlier settings
                   ' afterwards, even if an assertion fails.
                   Programa.ComoCliente("CST0139", Sub()
                       Dim t = CType(Programa.Menu("mnuRelOpc", 6), f76RelatColabNaoTreinadosDP)
                       t.opColNTrein(5).Value = True
                       UI.Pump()
                       t.SSTabFiltros.Tab = 3
                       UI.Pump()
                       Dim locais = Enumerable.Range(0, t.lstLocais.ListCount).Select(Function(i) t.lstLocais.List(i)).ToList()
                       ' Places are listed as code-name. Only the L rows are compared.
                       Assert.Equal({"LS1-Sala L1", "LS2-Sala L2"}, locais.Where(Function(l) l.StartsWith("L")))
                       t.lstLocais.Selected(locais.IndexOf("LS2-Sala L2")) = True
                       Dim rel = Imprime(t, "rtctre")
                       Assert.Contains("Seleção: {MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {TRN_LOCAL.locCodLocal} In ['LS2']" & vbLf, rel)
                       Assert.Contains("Fórmula 0: TitRelat = 'Treinamentos por Local'", rel)
                   End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub CursosPorAreaEGerenciamentoDeParticipacoesDoClienteCST0139()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Dados()
                   Banco.Executa("DELETE FROM AREA WHERE cadCodDetAssunto LIKE 'L%'")
                   Banco.Executa("INSERT INTO AREA (cadCodDetAssunto, cadDenominacao) VALUES ('LA', 'Área LA'), ('LB', 'Área LB')")
                   ' Both reports are offered only to the customer CST0139.
                   Assert.False(mdi.mnuRelOpc(7).Available)
                   Assert.False(mdi.mnuRelOpc(8).Available)
                   CR77LibLogin.HSIS.CustomID = "CST0139"
                   Try
                       Dim a = CType(Programa.Menu("mnuRelOpc", 7), f77RelatCursoArea)
                       a.cmdMarcaTodos.PerformClick()
                       ' Marking all and then clearing all is checked through SelCount against
                       ' ListCount, and then against 0.
                       Assert.Equal(a.lstAreas.ListCount, a.lstAreas.SelCount)
                       a.cmdDesmarcaTodos.PerformClick()
                       Assert.Equal(0, a.lstAreas.SelCount)
                       a.lstAreas.Selected(Enumerable.Range(0, a.lstAreas.ListCount).First(Function(i) a.lstAreas.List(i).StartsWith("LA "))) = True
                       Dim rel = Imprime(a, "rtcrar")
                       ' This screen writes IN in capitals, where other screens write In.
                       Assert.Contains("Seleção: {TRN_CURSO.crsCodEmpresa} = '001' AND {TRN_CURSO.crsArea} IN ['LA']" & vbLf, rel)
                       Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
                       Programa.Clica(a, "SAI")

                       ' Participations in course L01, of every situation but the first, in 2024.
                       Dim g = CType(Programa.Menu("mnuRelOpc", 8), f77RelatGerParticipacoes)
                       g.lstCursos.Selected(Enumerable.Range(0, g.lstCursos.ListCount).First(Function(i) g.lstCursos.List(i).StartsWith("L01 "))) = True
                       g.SSTab1.Tab = 1
                       UI.Pump()
                       g.cmdMarcaTodas.PerformClick()
                       ' Marking all and clearing item 0 leaves situations 1 to 5.
                       g.lstSituacao.Selected(0) = False
                       Digita(g.txeDataIni, "01/01/2024")
                       ' This screen's date message ends with "ou faltando!", unlike the "Data
                       ' inválida" of the other screens.
                       Assert.Contains("Data inválida ou faltando!", Recusa(g, "rtgpart"))
                       Digita(g.txeDataFim, "31/12/2024")
                       rel = Imprime(g, "rtgpart")
                       ' The one date range limits both the event start and the event end.
                       Assert.Contains("Seleção: {CRL_TREINAMENTO.CodEmpresa} = '001' AND {LOTACAO.lotCodEmpresa} = '001' AND {CRL_TREINAMENTO.CodCurso} IN ['L01']" &
                                       " AND {CRL_TREINAMENTO.Situacao} IN [1,2,3,4,5] AND ( ({TRN_EVENTO.eveDataInicio} >= Date(2024,1,1)" &
                                       " AND {TRN_EVENTO.eveDataInicio} <= Date(2024,12,31)) AND ({TRN_EVENTO.eveDataTermino} >= Date(2024,1,1)" &
                                       " AND {TRN_EVENTO.eveDataTermino} <= Date(2024,12,31)))" & vbLf, rel)
                       Assert.Contains("Fórmula 2: DataFim= '31/12/2024'", rel)
                   Finally
                       CR77LibLogin.HSIS.CustomID = ""
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RelatoriosEspeciaisDaPastaDeRelatorios()
        UI.Run(Sub()
                   Programa.Principal()
                   ' The empty file is put where the program looks for reports, which is why the
                   ' directory is created first. Finally deletes the file so later tests do not
                   ' list it.
                   Dim arquivo = CR77Lib.CR_f76MontaNomeExterno("Lespecial")
                   IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(arquivo))
                   IO.File.WriteAllText(arquivo, "")
                   Try
                       Dim t = CType(Programa.Menu("mnuRelOpc", 12), f77DlgRelatEspecial)
                       Dim nomes = Enumerable.Range(0, t.lstRelat.ListCount).Select(Function(i) t.lstRelat.List(i)).ToList()
                       Assert.Contains("Lespecial", nomes)
                       ' The list shows the special report but not rtcvct, a report that has its
                       ' own screen further below.
                       Assert.DoesNotContain("rtcvct", nomes)
                       ' Nothing is printed until a report is chosen.
                       Assert.Null(Imprime(t, "Lespecial"))
                       t.lstRelat.ListIndex = nomes.IndexOf("Lespecial")
                       Dim rel = Imprime(t, "Lespecial")
                       ' The header line carries the full path of the chosen report file.
                       Assert.Contains("Relatório: " & arquivo & vbLf, rel)
                       Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
                   Finally
                       IO.File.Delete(arquivo)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ControleDeVencimento()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Pessoas()
                   ' Person 8841 gets lotação L10 and 8842 gets none, so only L10 can be listed
                   ' for branch 1.
                   Banco.Executa("DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 8840 AND 8849")
                   Banco.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao) VALUES (8841, 'L10')")
                   Dim v = CType(Programa.Menu("mnuRelOpc", 13), f77TRNControleVenctoNew)
                   ' The lotações are listed by branch: with every branch, the screen asks for one.
                   Assert.Equal("TODAS", v.cbFilial.Text)
                   Dim antes = UI.Messages.Count
                   UI.AnswerMsgBox(DialogResult.OK)
                   v.cmdPLst(0).PerformClick()
                   UI.Pump()
                   ' Messages are recorded as "title | text". Skip keeps only what this click
                   ' added, so exactly one warning is required.
                   Assert.Equal({"Crítica | Escolha uma filial."}, UI.Messages.Skip(antes).ToArray())
                   ' Val reads the leading number of each branch item, which finds branch 1
                   ' whatever text follows it.
                   v.cbFilial.ListIndex = Enumerable.Range(0, v.cbFilial.ListCount).First(Function(i) Val(v.cbFilial.List(i)) = 1)
                   ' Branch 1 lists the lotações where its people work.
                   Dim listadas As New List(Of String)
                   UI.OnShown(Of CRPLst80.PLLista)(Sub(p)
                                                        For Each it As ListViewItem In p.Lista.Items
                                                            listadas.Add(it.Text)
                                                            it.Selected = (it.Text = "L10")
                                                        Next
                                                        p.Seleciona.PerformClick()
                                                    End Sub)
                   v.cmdPLst(0).PerformClick()
                   UI.Pump()
                   Assert.Equal({"L10"}, listadas.Where(Function(l) l.StartsWith("L")).ToArray())
                   Assert.Equal("Lotação L10", v.lblNomeLotacao.Caption)
                   ' Index 1 picks the course and index 3 the position, which become eveCodCurso =
                   ' 'L02' and pffCodCargo = 'L1' below.
                   Escolhe(v.cmdPLst(1), "L02")
                   Escolhe(v.cmdPLst(3), "L1")
                   Digita(v.txeDataInicio, "31/12/2024")
                   Digita(v.txeDataFinal, "01/01/2024")
                   Assert.Contains("A data final é anterior à data inicial", Recusa(v, "rtcvct"))
                   Digita(v.txeDataInicio, "01/01/2024")
                   Digita(v.txeDataFinal, "31/12/2024")
                   Dim rel = Imprime(v, "rtcvct")
                   ' The exact text includes the capitalised " And", the double spaces, the
                   ' CDate('' & Date(...)) wrapping and the space before the line feed.
                   Assert.Contains(" And {PESSOA_FUNC.pfuCodLotacao} = 'L10'  AND {PESSOA_FIS_FUNC.pffCodCargo} = 'L1'  AND {TRN_EVENTO.eveCodCurso} = 'L02'" &
                                   " AND ({TRN_EVENTO.eveDataVencimento} >= CDate('' & Date(2024,1,1)) AND {TRN_EVENTO.eveDataVencimento} <= CDate('' & Date(2024,12,31))) " & vbLf, rel)
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
               End Sub)
    End Sub

    ''' <summary>People of company 001 (branch 1, grouping LG of the person type LF) the screens pick.</summary>
    Private Shared Sub Pessoas()
        ' The tables are cleared before inserting so that each run starts from the same rows.
        Banco.Executa("DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa LIKE 'L%'")
        Banco.Executa("DELETE FROM MATRICULA_EXTERNA WHERE mteNomeExtenso LIKE 'L %'")
        ' Every FILIAL row is removed, not only test rows, so branch 1 inserted below is the only
        ' branch afterwards.
        Banco.Executa("DELETE FROM FILIAL")
        Banco.Executa("DELETE FROM CES_CARGO WHERE CodCargo LIKE 'L%'")
        Banco.Executa("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppPesFisCadastro, tppCodAgrupMatr) VALUES ('LF', 'Funcionário L', 1, 'LG')")
        Banco.Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 1, 'L Matriz', 0)")
        ' The registration numbers equal the person codes. Candidate 0 and situation '1' match the
        ' mteCandidato = 0 and mteUltSituacao <> '3' conditions the screens write.
        Banco.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteNroFilial, mteCodAgrupMatr, mteCandidato, mteNroMatrExterno, mteCodPessoa, mteNomeExtenso, mteUltSituacao)" &
                      " VALUES ('001', 1, 'LG', 0, 8841, 8841, 'L Ana', '1'), ('001', 1, 'LG', 0, 8842, 8842, 'L Bruno', '1')")
        Banco.Executa("INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado) VALUES ('001', 'L1', 'Cargo L1', 0)")
    End Sub
End Class
