Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Treinamentos › Plano de Capacitação (J16–J16.11): the plan header and its status, the detail of
''' the plan and its child screens, the collective update, history notes, supplement, transfer and
''' prints, through MDITrein's menu. Test rows: codes starting with "P", people 7701–7703, branch 77.
''' </summary>
Public Class PlanoTests
    ' ---- what a user does that no public member does ----

    ''' <summary>Clicks a tree node on its label, as a user does with the mouse.</summary>
    Private Shared Sub ClicaNo(ByVal arvore As VBLibrary.VB6TreeView, ByVal chave As String)
        ' Keys follow the screens' own scheme: "V" plus code plus version and two-digit revision
        ' for a plan version (VP1101), "HAB" plus person plus skill, or "PES" plus person.
        Dim no = arvore.Nodes(chave)
        ' The node is scrolled into view and the queue pumped before Bounds is read, so the
        ' rectangle is the laid-out row on screen.
        no.EnsureVisible()
        UI.Pump()
        ' Bounds gives the label's rectangle in tree coordinates, which is what the click
        ' arguments expect.
        Dim b = no.Bounds
        ' The point is 3 pixels in from the label's left edge at its vertical middle. For a label
        ' at X=40, Y=18 with height 16, that is (43, 26), on the text and clear of the expander
        ' and the blank area to its right.
        Evento(arvore, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(no, MouseButtons.Left, 1, b.X + 3, b.Y + b.Height \ 2))
    End Sub

    ''' <summary>Runs a control's protected On... method, as Windows does for a key or a click.</summary>
    Private Shared Sub Evento(ByVal c As Control, ByVal metodo As String, ByVal args As EventArgs)
        ' The lookup wants a non-public instance method whose one parameter is exactly the
        ' arguments' runtime type, so KeyPressEventArgs finds OnKeyPress and EventArgs.Empty finds
        ' the EventArgs overload. If no such overload exists, m is Nothing and the Invoke below
        ' throws.
        Dim m = c.GetType().GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing)
        ' Calling the protected On... method raises the control's event to its handlers, as a real
        ' key or mouse message would. An exception from a handler comes back wrapped by
        ' reflection.
        m.Invoke(c, {args})
        ' Pumping lets anything the handler queued run before the caller inspects the screen.
        UI.Pump()
    End Sub

    ''' <summary>Types a value in a box and presses Enter.</summary>
    Private Shared Sub Digita(ByVal caixa As Control, ByVal texto As String)
        ' The text goes in before the key so the Enter handler reads the new value.
        caixa.Text = texto
        ' ChrW(13) is the carriage return a KeyPress carries for Enter.
        Evento(caixa, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>Opens a pick list with its button and chooses the row with the given code
    ''' (respostas: the answers to the messages the choice brings).</summary>
    Private Shared Sub Escolhe(ByVal botao As Button, ByVal codigo As String, ByVal ParamArray respostas() As DialogResult)
        ' The handler is registered before the button is clicked, because the click opens the list
        ' as a modal screen and returns only once it closes. Each row is selected when its Text
        ' equals codigo and deselected otherwise, so an earlier selection cannot remain. If no row
        ' matches, Seleciona is clicked with nothing chosen.
        UI.OnShown(Of CRPLst80.PLLista)(Sub(l)
                                            For Each item As ListViewItem In l.Lista.Items
                                                item.Selected = item.Text = codigo
                                            Next
                                            l.Seleciona.PerformClick()
                                        End Sub)
        ' Answers are set up in the order given, before the click that leads to the messages they
        ' answer.
        For Each r In respostas
            UI.AnswerMsgBox(r)
        Next
        ' This click opens the list. The OnShown handler above picks the row and closes the list,
        ' then the pump lets the calling screen react to the choice.
        botao.PerformClick()
        UI.Pump()
    End Sub

    ''' <summary>Runs abre, which shows a modal screen of type T; acao runs in it, then fecha closes it.
    ''' A failure in acao is thrown here once the screen is closed.</summary>
    Private Shared Sub NaTela(Of T As Form)(ByVal abre As Action, ByVal acao As Action(Of T), ByVal fecha As Action(Of T))
        ' The exception is kept here because acao runs inside the shown handler, away from this
        ' method's own stack.
        Dim falha As Exception = Nothing
        UI.OnShown(Of T)(Sub(f)
                             ' Failures are caught so that fecha still runs. If the modal screen
                             ' stayed open, abre would not return and the test would hang instead
                             ' of failing.
                             Try
                                 acao(f)
                             Catch ex As Exception
                                 falha = ex
                             End Try
                             fecha(f)
                         End Sub)
        ' abre returns only after fecha has closed the modal screen, so falha is final by the time
        ' it is checked.
        abre()
        UI.Pump()
        ' The same message is rethrown with the original as the inner exception, so the test
        ' runner reports the failed assertion's own text.
        If falha IsNot Nothing Then Throw New Exception(falha.Message, falha)
    End Sub

    ''' <summary>What the printer stand-in wrote while acao ran.</summary>
    Private Shared Function Impresso(ByVal acao As Action) As String
        ' Only the directory of the external name built for "x" is used, as the folder where
        ' printed files appear.
        Dim pasta = IO.Path.GetDirectoryName(CR77Lib.CR_f76MontaNomeExterno("x"))
        ' Creating the folder first keeps GetFiles from throwing on a first run. The call does
        ' nothing if the folder already exists.
        IO.Directory.CreateDirectory(pasta)
        ' Names taken before acao are removed with Except afterwards, so only files created during
        ' acao are read. Their texts are joined with no separator, and the result is empty when
        ' nothing was printed.
        Dim antes = IO.Directory.GetFiles(pasta, "Printer-*")
        acao()
        Return String.Join("", IO.Directory.GetFiles(pasta, "Printer-*").Except(antes).Select(Function(f) IO.File.ReadAllText(f)))
    End Function

    ''' <summary>
    ''' The report's .txt is deleted before acao so that Programa.Relatorio cannot return text left
    ''' by an earlier run. File.Delete does not throw when the file is absent.
    ''' </summary>
    Private Shared Function Relatorio(ByVal nome As String, ByVal acao As Action) As String
        IO.File.Delete(IO.Path.ChangeExtension(CR77Lib.CR_f76MontaNomeExterno(nome), ".txt"))
        acao()
        Return Programa.Relatorio(nome)
    End Function

    ''' <summary>
    ''' Message texts are joined with line feeds. Assertions use Contains on this text, so a message
    ''' is found wherever it appears in the list.
    ''' </summary>
    Private Shared Function Mensagens() As String
        Return String.Join(vbLf, UI.Messages)
    End Function

    ''' <summary>Runs a test on the UI thread and leaves the plan screen with Sai, as a user does: its
    ''' Unload gives back the count of running processes (I_ProcGeracaoAtivo) the main window's
    ''' timer reads.</summary>
    Private Shared Sub Teste(ByVal corpo As Action)
        ' The Finally block runs whether or not corpo's assertions pass. Because of it, a failing
        ' test still leaves through the plan screen's SAI.
        UI.Run(Sub()
                   Try
                       corpo()
                   Finally
                       ' ToList copies the matching forms first, since clicking SAI closes them
                       ' and changes OpenForms while the loop runs.
                       For Each f In Application.OpenForms.OfType(Of f77PlanoCapacitacao)().ToList()
                           Programa.Clica(f, "SAI")
                       Next
                   End Try
               End Sub)
    End Sub

    ' ---- the test rows ----

    ''' <summary>Deletes this class's rows, then runs the inserts given.</summary>
    Private Shared Sub Dados(ByVal ParamArray inserts() As String)
        Programa.Principal()
        ' Rows are matched by the test prefix 'P', by people 7701–7703 and by branch 77 in every
        ' table the tests write. Concat places the caller's inserts after all deletes, in the
        ' order passed. Any other row whose code begins with P is removed too.
        For Each comando In {"DELETE FROM TRN_PLANOCAP_HEADER WHERE capCodPlanoCapacitacao LIKE 'P%'",
                         "DELETE FROM TRN_PLANOCAP_DETALHE WHERE pcdCodPlanoCapacitacao LIKE 'P%'",
                         "DELETE FROM TRN_PLANOCAP_HISTORICO WHERE pchCodPlanoCapacitacao LIKE 'P%'",
                         "DELETE FROM TRN_PLANOCAP_VALORES WHERE pcvCodPlanoCapacitacao LIKE 'P%'",
                         "DELETE FROM TRN_PLANOCAP_SUPLEMENTO WHERE spcCodPlanoCapacitacao LIKE 'P%'",
                         "DELETE FROM TRN_PLANOCAP_SUPLVERSAO WHERE suhCodPlanoCapacitacao LIKE 'P%'",
                         "DELETE FROM TRN_HIST_TREINAMENTO WHERE htrCodPlanoCapacitacao LIKE 'P%'",
                         "DELETE FROM HABILID WHERE cadCodDetAssunto LIKE 'P%'",
                         "DELETE FROM LOTACAO WHERE lotCodLotacao LIKE 'P%'",
                         "DELETE FROM CES_CARGO WHERE CodCargo LIKE 'P%'",
                         "DELETE FROM TRN_CARGO_HABILIDADE WHERE tchCodCargo LIKE 'P%'",
                         "DELETE FROM TRN_CARGO_CURSO WHERE tccCodCargo LIKE 'P%'",
                         "DELETE FROM TRN_CURSO WHERE crsCodCurso LIKE 'P%'",
                         "DELETE FROM TRN_CURSO_HABILIDADE WHERE chcCodCurso LIKE 'P%'",
                         "DELETE FROM TRN_EVENTO WHERE eveCodCurso LIKE 'P%'",
                         "DELETE FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso LIKE 'P%'",
                         "DELETE FROM CRL_TREINAMENTO WHERE CodCurso LIKE 'P%'",
                         "DELETE FROM CRL_PESSOA_PERFIL WHERE CodFator LIKE 'P%'",
                         "DELETE FROM CRL_PESSOA_PERFIL_HIST WHERE CodFator LIKE 'P%'",
                         "DELETE FROM FILIAL WHERE filNroFilial = 77",
                         "DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa BETWEEN 7701 AND 7703",
                         "DELETE FROM PESSOA_PESS WHERE pesCodPessoa BETWEEN 7701 AND 7703",
                         "DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 7701 AND 7703",
                         "DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa BETWEEN 7701 AND 7703",
                         "DELETE FROM PESSOA_HIST_LOTACAO WHERE hlpCodPessoa BETWEEN 7701 AND 7703"}.Concat(inserts)
            ' Statements run one at a time, each on its own, with no transaction in sight.
            Banco.Executa(comando)
        Next
    End Sub

    ''' <summary>Open plan P1 1.01, skills PH1–PH3, lotações PL1/PL2, cargo PCG with PH1 and PH2, and
    ''' people of branch 77: 7701 (PCG, PL1), 7702 (PCG, PL2), 7703 (PCX, PL1).</summary>
    Private Shared Sub Pessoas(ByVal statusPlano As Integer, ByVal ParamArray inserts() As String)
        ' The header is company '001', plan P1, version 1, revision 1, vigência 2024, the status
        ' given and a budget of 1000. Status 0 is the one shown as ABERTO and status 1 as FECHADO
        ' by the status test. The caller's inserts come after these base rows.
        Dados({"INSERT INTO TRN_PLANOCAP_HEADER VALUES ('001','P1',1,1,'Plano P1','2024-01-01','2024-12-31'," & statusPlano & ",1000)",
               "INSERT INTO HABILID (cadCodDetAssunto, cadDenominacao, cadCodGrupoFator) VALUES ('PH1','Habil P1','PG'),('PH2','Habil P2',''),('PH3','Habil P3','')",
               "INSERT INTO LOTACAO VALUES ('001','PL1','Lotacao P1',0),('001','PL2','Lotacao P2',0)",
               "INSERT INTO CES_CARGO VALUES ('PCG','001','Cargo P',0)",
               "INSERT INTO TRN_CARGO_HABILIDADE VALUES ('001','PCG','PH1',0),('001','PCG','PH2',0)",
               "INSERT INTO FILIAL VALUES ('001',0,'Filial P',77)"}.Concat(inserts).ToArray())
        ' The agrupamento is read once and reused for every person's MATRICULA_EXTERNA row.
        Dim agrupamento = CR77Lib.oModObj.CR_fUnicoAgrupMatr
        ' Each triple holds the person code, cargo and lotação. 7703's cargo PCX has no CES_CARGO
        ' or TRN_CARGO_HABILIDADE row here, which is why generation by cargo PCG leaves 7703 out.
        For Each p In {New Object() {7701, "PCG", "PL1"}, New Object() {7702, "PCG", "PL2"}, New Object() {7703, "PCX", "PL1"}}
            ' The external matricula number equals the person code, so typing 7701 in a matricula
            ' box finds Pessoa 7701.
            Banco.Executa("INSERT INTO MATRICULA_EXTERNA VALUES (0,?,'001',?,?,77,?,'1')", agrupamento, p(0), "Pessoa " & p(0), p(0))
            Banco.Executa("INSERT INTO PESSOA_PESS VALUES (?,?,?,77,'')", p(0), p(0), "Pessoa " & p(0))
            Banco.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (?,?)", p(0), p(1))
            Banco.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES (?,?,'2020-01-01')", p(0), p(2))
        Next
    End Sub

    ''' <summary>The plan screen from the menu, with version 1.01 of plan codigo clicked.</summary>
    Private Shared Function Plano(Optional ByVal codigo As String = "P1") As f77PlanoCapacitacao
        ' Item 0 of mnuTrnOpc is expected to be the plan screen. CType throws if the menu hands
        ' back another form.
        Dim tela = CType(Programa.Menu("mnuTrnOpc", 0), f77PlanoCapacitacao)
        ' Version 1, revision 01 gives the suffix "101", so P1 is clicked through the node VP1101.
        ClicaNo(tela.TWPlanos, "V" & codigo & "101")
        Return tela
    End Function

    ''' <summary>Opens Detalhe do Plano of P1 1.01 on branch 77, runs acao in it and closes it.</summary>
    Private Shared Function Detalhe(ByVal acao As Action(Of f77PlanoCapDetalhe)) As f77PlanoCapacitacao
        ' The plan screen comes from Plano, so the version node is already clicked before the
        ' detail opens.
        Dim tela = Plano()
        NaTela(Of f77PlanoCapDetalhe)(AddressOf tela.cmdDetalhe.PerformClick,
                                      Sub(d)
                                          ' Each branch entry is read with Val, which takes its
                                          ' leading number. When several entries start with 77,
                                          ' the last one wins; when none does, ListIndex is left
                                          ' as it was.
                                          For i = 0 To d.cbFilial.ListCount - 1
                                              If Val(d.cbFilial.List(i)) = 77 Then d.cbFilial.ListIndex = i
                                          Next
                                          acao(d)
                                      End Sub, Sub(d) Programa.Clica(d, "SAI"))
        Return tela
    End Function

    ''' <summary>
    ''' Each P1 detail row becomes "person|skill|lotação|priority|realized", ordered by person and
    ''' then skill, so tests can compare exact lists. filtro is pasted into the WHERE clause as it
    ''' stands; the default "1=1" keeps every row.
    ''' </summary>
    Private Shared Function Detalhes(Optional ByVal filtro As String = "1=1") As List(Of String)
        Return Banco.Linhas("SELECT pcdCodPessoa, pcdCodHabilConhecimento, pcdCodLotacao, pcdPrioridade, pcdRealizado FROM TRN_PLANOCAP_DETALHE WHERE pcdCodPlanoCapacitacao = 'P1' AND " & filtro & " ORDER BY 1, 2").
            Select(Function(r) String.Join("|", r)).ToList()
    End Function

    ' ---- J16: the plan header ----

    <Fact>
    Public Sub PlanoIncluiAlteraEExcluiComCritica()
        Teste(Sub()
                   ' No inserts are passed, so the screen starts with no P plans at all.
                   Dados()
                   Dim tela = CType(Programa.Menu("mnuTrnOpc", 0), f77PlanoCapacitacao)
                   Programa.Clica(tela, "INCLUI")
                   tela.txDenom.Text = "Plano P1"
                   ' The first save runs with no plan code and shows one message, answered here
                   ' with OK.
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "SALVA")
                   tela.txCodPlano.Text = "P1"
                   tela.txeDtInicio.Text = "31/12/2024"
                   ' The end date is set before the start date to bring out the second validation
                   ' on the next save.
                   tela.txeDtFim.Text = "01/01/2024"
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "SALVA")
                   Assert.Contains("Informe o plano de capacitação.", Mensagens())
                   Assert.Contains("A data final é anterior à data inicial.", Mensagens())
                   ' Neither rejected save wrote a header row.
                   Assert.Equal(0, CInt(Banco.Valor("SELECT COUNT(*) FROM TRN_PLANOCAP_HEADER WHERE capCodPlanoCapacitacao LIKE 'P%'")))

                   tela.txeDtInicio.Text = "01/01/2024"
                   tela.txeDtFim.Text = "31/12/2024"
                   tela.txOrcamAprov.Text = "1000"
                   ' No answer is set up before this save, so it is expected to raise no message
                   ' and to store P1 with a budget of 1000.
                   Programa.Clica(tela, "SALVA")
                   Programa.Clica(tela, "INCLUI")
                   tela.txCodPlano.Text = "P2"
                   tela.txDenom.Text = "Plano P2"
                   tela.txeDtInicio.Text = "01/01/2025"
                   tela.txeDtFim.Text = "31/12/2025"
                   Programa.Clica(tela, "SALVA")

                   ' The node key is "V" plus "P2" plus "101", and clicking it loads P2's header
                   ' into the fields.
                   ClicaNo(tela.TWPlanos, "VP2101")
                   Assert.Equal("Plano P2", tela.txDenom.Text)
                   Assert.Equal("ABERTO", tela.lblStatus.Caption)
                   tela.txDenom.Text = "Plano dois"
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Plano dois", Banco.Valor("SELECT capDenominacao FROM TRN_PLANOCAP_HEADER WHERE capCodPlanoCapacitacao = 'P2'"))
                   ' The plan node "PP2101" shows "code - denomination" and is refreshed after the
                   ' save.
                   Assert.Equal("P2 - Plano dois", tela.TWPlanos.Nodes("PP2101").Text)

                   ClicaNo(tela.TWPlanos, "VP2101")
                   ' Yes answers the deletion confirmation that EXCLUI raises.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   ' Only P1 is left, open (status 0) with a budget of 1000. Dates are formatted
                   ' as ISO text so the comparison does not depend on the culture.
                   Assert.Equal({"P1|1|1|Plano P1|2024-01-01|2024-12-31|0|1000"},
                                Banco.Linhas("SELECT capCodPlanoCapacitacao, capVersao, capRevisao, capDenominacao, DATE_FORMAT(capInicioVigencia, '%Y-%m-%d'), DATE_FORMAT(capFimVigencia, '%Y-%m-%d'), capStatus, capOrcamentoAprovado FROM TRN_PLANOCAP_HEADER WHERE capCodPlanoCapacitacao LIKE 'P%'").
                                    Select(Function(r) String.Join("|", r)))
                   ' One history row is left: P1's inaugural note. None of P2's survives the
                   ' deletion.
                   Assert.Equal({"P1|*** Inclusão - abertura inaugural da Versão 1.01"},
                                Banco.Linhas("SELECT pchCodPlanoCapacitacao, pchHistorico FROM TRN_PLANOCAP_HISTORICO WHERE pchCodPlanoCapacitacao LIKE 'P%'").Select(Function(r) String.Join("|", r)))
                   Programa.Clica(tela, "INCLUI")
                   tela.txCodPlano.Text = "P3"
                   tela.txDenom.Text = "Plano P3"
                   ' Cancelling an inclusion clears the code and disables SALVA without storing
                   ' P3.
                   Programa.Clica(tela, "CANCELA")
                   Assert.Equal("", tela.txCodPlano.Text)
                   Assert.False(Programa.Botao(tela, "SALVA").Enabled)
                   ' Tree nodes are indexed from 1 here, hence Range(1, Count). The deleted P2 no
                   ' longer has a node.
                   Assert.DoesNotContain("VP2101", Enumerable.Range(1, tela.TWPlanos.Nodes.Count).Select(Function(i) tela.TWPlanos.Nodes(i).Key))
               End Sub)
    End Sub

    ''' <summary>
    ''' P1 at revision 11 and P11 at revision 1 give the node keys VP1111 and VP11101, which share
    ''' the prefix VP11. The test checks that clicking P11's node loads P11's own header.
    ''' </summary>
    <Fact>
    Public Sub ArvoreMostraPlanosDeCodigosParecidos()
        Teste(Sub()
                   Dados("INSERT INTO TRN_PLANOCAP_HEADER VALUES ('001','P1',1,11,'Plano P1','2024-01-01','2024-12-31',0,0),('001','P11',1,1,'Plano P11','2024-01-01','2024-12-31',0,0)")
                   Assert.Equal("Plano P11", Plano("P11").txDenom.Text)
               End Sub)
    End Sub

    ' ---- J16: status, reopening and a new version ----

    <Fact>
    Public Sub StatusFechaReabreECriaNovaVersaoCopiandoODetalhe()
        Teste(Sub()
                   ' The plan is open, with one detail row and one value row (8 hours, 250) for
                   ' PH1, so a new version has something to copy.
                   Dados("INSERT INTO TRN_PLANOCAP_HEADER VALUES ('001','P1',1,1,'Plano P1','2024-01-01','2024-12-31',0,1000)",
                         "INSERT INTO TRN_PLANOCAP_DETALHE VALUES ('001','P1',1,1,7701,'PH1',0,'PL1',1)",
                         "INSERT INTO TRN_PLANOCAP_VALORES VALUES ('001','P1',1,1,'PH1',8,250)",
                         "INSERT INTO HABILID (cadCodDetAssunto, cadDenominacao) VALUES ('PH1','Habil P1')")
                   Dim tela = Plano()
                   ' An open plan offers "Fecha Plano", and reopening is disabled.
                   Assert.Equal("Fecha Plano", tela.cmdProcStatus.Caption)
                   Assert.False(tela.cmdReabrePlano.Enabled)
                   ' Yes confirms closing. The answer is set up before the click whose message it
                   ' answers.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   tela.cmdProcStatus.PerformClick()
                   Assert.Equal("FECHADO", tela.lblStatus.Caption)
                   Assert.Equal(1, CInt(Banco.Valor("SELECT capStatus FROM TRN_PLANOCAP_HEADER WHERE capCodPlanoCapacitacao = 'P1'")))
                   ' A closed plan cannot be deleted.
                   Assert.False(Programa.Botao(tela, "EXCLUI").Enabled)

                   ' the history is keyed by the second of the change
                   Threading.Thread.Sleep(1100)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   tela.cmdReabrePlano.PerformClick()
                   Assert.Equal("ABERTO", tela.lblStatus.Caption)
                   Assert.Equal(0, CInt(Banco.Valor("SELECT capStatus FROM TRN_PLANOCAP_HEADER WHERE capCodPlanoCapacitacao = 'P1'")))
                   ' The same wait separates the reopening note from the second closing note.
                   Threading.Thread.Sleep(1100)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   tela.cmdProcStatus.PerformClick()
                   ' After this second close, the status button's caption reads "Nova Versão".
                   Assert.Equal("Nova Versão", tela.cmdProcStatus.Caption)

                   ' Two answers are needed: one confirms the new version, the other the "Serão
                   ' processados 1 registros" question, where 1 is the single detail row to copy.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   tela.cmdProcStatus.PerformClick()
                   Assert.Contains("Serão processados 1 registros! Continua?", Mensagens())
                   ' Revision 1 stays closed (status 1) and revision 2 is created open (status 0).
                   Assert.Equal({"1|1|1", "1|2|0"}, Banco.Linhas("SELECT capVersao, capRevisao, capStatus FROM TRN_PLANOCAP_HEADER WHERE capCodPlanoCapacitacao = 'P1' ORDER BY 2").Select(Function(r) String.Join("|", r)))
                   ' The detail row is copied unchanged into revision 2.
                   Assert.Equal({"1|7701|PH1|PL1|1", "2|7701|PH1|PL1|1"}, Banco.Linhas("SELECT pcdRevisao, pcdCodPessoa, pcdCodHabilConhecimento, pcdCodLotacao, pcdPrioridade FROM TRN_PLANOCAP_DETALHE WHERE pcdCodPlanoCapacitacao = 'P1' ORDER BY 1").Select(Function(r) String.Join("|", r)))
                   ' The value row for PH1 (8 hours, 250) is copied into revision 2 as well.
                   Assert.Equal({"1|8|250", "2|8|250"}, Banco.Linhas("SELECT pcvRevisao, pcvCargaHoraria, pcvValor FROM TRN_PLANOCAP_VALORES WHERE pcvCodPlanoCapacitacao = 'P1' ORDER BY 1").Select(Function(r) String.Join("|", r)))
                   ' Revision 1 holds two closing notes, one for each close, and a reopening note,
                   ' sorted here by text. Revision 2 starts with its inaugural note.
                   Assert.Equal({"1|*** Fechamento da Versão 1.01", "1|*** Fechamento da Versão 1.01", "1|*** Reabertura de Plano 1.01", "2|*** Inclusão - abertura inaugural da Versão 1.02"},
                                Banco.Linhas("SELECT pchRevisao, pchHistorico FROM TRN_PLANOCAP_HISTORICO WHERE pchCodPlanoCapacitacao = 'P1' ORDER BY 1, 2").Select(Function(r) String.Join("|", r)))
                   ' The new version's node is VP1102, revision 02, and it opens as ABERTO.
                   ClicaNo(tela.TWPlanos, "VP1102")
                   Assert.Equal("ABERTO", tela.lblStatus.Caption)
               End Sub)
    End Sub

    ' ---- J16.11: prints ----

    <Fact>
    Public Sub ImprimeOPlanoPorColaboradorESuplementacao()
        Teste(Sub()
                   ' The plan is closed (status 1) and has supplement version 1, so the supplement
                   ' report has a version to offer.
                   Pessoas(1, "INSERT INTO TRN_PLANOCAP_SUPLVERSAO VALUES ('001','P1',1,1,1,1)")
                   Dim tela = Plano()
                   Programa.Clica(tela, "IMPRIME")
                   ' The print screen is read after the click returns, so it stays open alongside
                   ' the plan screen.
                   Dim imp = Programa.Telas.f76PlanoCapImprime
                   For i = 0 To imp.cbFilial.ListCount - 1
                       If Val(imp.cbFilial.List(i)) = 77 Then imp.cbFilial.ListIndex = i
                   Next
                   ' Option 2 comes selected by default.
                   Assert.True(imp.opRelPlano(2).Value)
                   ' "P7701" is not numeric, so printing stops with a message, answered with OK.
                   imp.txMatrI.Text = "P7701"
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(imp, "IMPRIME")
                   Assert.Contains("Conteúdo inválido ou não informado.", Mensagens())

                   ' An empty final matricula becomes the initial one, which is why the selection
                   ' reads >=7701 AND <=7701.
                   imp.txMatrI.Text = "7701" : imp.txMatrF.Text = ""
                   imp.txLotacI.Text = "PL1" : imp.txLotacF.Text = "PL2"
                   ' Priority index 1 of this combo shows in the selection as pcdPrioridade =0.
                   imp.cbPrioridade.ListIndex = 1
                   ' "rtpanc" is the report name whose text holds the selection formula and the
                   ' passed formulas.
                   Dim rel = Relatorio("rtpanc", Sub() Programa.Clica(imp, "IMPRIME"))
                   ' The selection is built from company, plan, version and revision, then the
                   ' lotação range, then company and branch of the matricula, in that order.
                   Assert.Contains("Seleção: {TRN_PLANOCAP_HEADER.capCodEmpresa} = '001' AND {TRN_PLANOCAP_HEADER.capCodPlanoCapacitacao} = 'P1' AND {TRN_PLANOCAP_HEADER.capVersao} = 1 AND {TRN_PLANOCAP_HEADER.capRevisao} = 1" &
                                   " AND {TRN_PLANOCAP_DETALHE.pcdCodLotacao} >='PL1' AND {TRN_PLANOCAP_DETALHE.pcdCodLotacao} <='PL2' AND {MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {MATRICULA_EXTERNA.mteNroFilial} = 77", rel)
                   Assert.Contains("{MATRICULA_EXTERNA.mteNroMatrExterno} >=7701 AND {MATRICULA_EXTERNA.mteNroMatrExterno} <=7701 AND {TRN_PLANOCAP_DETALHE.pcdPrioridade} =0", rel)
                   ' Formula 3 carries the initial matricula into the report.
                   Assert.Contains("Fórmula 3: MatrI= 7701", rel)

                   ' Choosing option 5 fills the supplement version combo from
                   ' TRN_PLANOCAP_SUPLVERSAO. With the single row inserted, it shows "01".
                   imp.opRelPlano(5).Value = True
                   UI.Pump()
                   Assert.Equal("01", imp.cbNroVersao.Text)
                   rel = Relatorio("rttrex", Sub() Programa.Clica(imp, "IMPRIME"))
                   Assert.Contains("Seleção: {TRN_HIST_TREINAMENTO.htrCodEmpresa} = '001' AND {TRN_HIST_TREINAMENTO.htrCodPlanoCapacitacao} = 'P1' AND {TRN_HIST_TREINAMENTO.htrVersaoPlano} = 1 AND {TRN_HIST_TREINAMENTO.htrRevisaoPlano} = 1" &
                                   " AND (IsNUll({TRN_PLANOCAP_SUPLEMENTO.spcVersaoSuplementacao}) OR {TRN_PLANOCAP_SUPLEMENTO.spcVersaoSuplementacao} = 1) AND {TRN_HIST_TREINAMENTO.htrCodLotacao} >='PL1'", rel)
                   ' Version 1 of the supplement is passed to the report as formula 7.
                   Assert.Contains("Fórmula 7: VersaoSupl= 1", rel)
               End Sub)
    End Sub

    ' ---- J16.1: generating and verifying the plan ----

    <Fact>
    Public Sub DetalheGeraPorCargoLotacaoVerificacaoECurso()
        Teste(Sub()
                   ' Course PC1 and event PE1 are added, together with a training record for 7701
                   ' in PE1 and a link from cargo PCG to PC1.
                   Pessoas(0, "INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso) VALUES ('001','PC1','Curso P1')",
                           "INSERT INTO TRN_EVENTO (eveCodEmpresa, eveCodCurso, eveCodEvento, eveDataInicio, eveDataTermino) VALUES ('001','PC1','PE1','2024-03-01','2024-03-10')",
                           "INSERT INTO CRL_TREINAMENTO VALUES (7701,'001','PE1','PC1',1,'A',0)",
                           "INSERT INTO TRN_CARGO_CURSO VALUES ('001','PCG','001','PC1')")
                   ' papel is filled inside the detail screen and checked only after it closes.
                   Dim papel = ""
                   Detalhe(Sub(d)
                               ' by the occupant's cargo: the cargo's skills, ticked
                               d.SSTab1.Tab = 2
                               ' Choosing cargo PCG lists its two skills, each with its HABILID
                               ' group in parentheses: PG for PH1 and empty for PH2.
                               Escolhe(d.cmdPList(0), "PCG")
                               Assert.Equal({"PH1 - Habil P1  - (PG)", "PH2 - Habil P2  - ()"}, Enumerable.Range(0, d.List1.ListCount).Select(Function(i) d.List1.List(i)))
                               d.cmdGera.PerformClick()
                               ' The occupants of PCG, 7701 and 7702, receive both skills with
                               ' their own lotação. 7703, whose cargo is PCX, gets nothing.
                               Assert.Equal({"7701|PH1|PL1|0|0", "7701|PH2|PL1|0|0", "7702|PH1|PL2|0|0", "7702|PH2|PL2|0|0"}, Detalhes())

                               ' the people in the plan, a block at a time
                               d.SSTab3.Tab = 1
                               ' With a block size of 1, each click brings one person.
                               d.txTamBloco.Text = "1"
                               d.cmdProxBloco.PerformClick()
                               ' The first block's range label reads "1 - 7701", the second "7702
                               ' - 7702".
                               Assert.Equal({"7701-Pessoa 7701", "1 - 7701"}, {d.List2.List(0), d.lblArgum.Caption})
                               d.cmdProxBloco.PerformClick()
                               Assert.Equal({"7702-Pessoa 7702", "7702 - 7702"}, {d.List2.List(0), d.lblArgum.Caption})
                               ' Restoring clears the block list.
                               d.cmdRestaura.PerformClick()
                               Assert.Equal(0, d.List2.ListCount)

                               ' verification: who is left out, then generated for the ticked ones
                               d.SSTab3.Tab = 2
                               d.txTamBlocoVerif.Text = "500"
                               d.cmdProxBlocoVerif.PerformClick()
                               ' 7703 is found by ItemData, the person code, rather than by
                               ' position. First throws if 7703 is not listed.
                               Dim fora = Enumerable.Range(0, d.List3.ListCount).First(Function(i) d.List3.ItemData(i) = 7703)
                               Assert.Equal("7703-Pessoa 7703", d.List3.List(fora))
                               ' 7701 already has rows in the plan, so it is not among those left
                               ' out.
                               Assert.DoesNotContain(Enumerable.Range(0, d.List3.ListCount), Function(i) d.List3.ItemData(i) = 7701)
                               ' The verification list is printed while the screen is still open.
                               papel = Impresso(Sub() d.cmdImpVerif.PerformClick())
                               ' Ticking 7703 and putting only the local skill PH3 in List1 makes
                               ' the next generation add just 7703's PH3 row.
                               d.List3.SetItemChecked(fora, True)
                               d.List1.Clear()
                               d.List1.AddItem("PH3 - Habil P3  - (Local)") : d.List1.Selected(0) = True
                               d.cmdGera.PerformClick()
                               Assert.Equal({"7703|PH3"}, Banco.Linhas("SELECT pcdCodPessoa, pcdCodHabilConhecimento FROM TRN_PLANOCAP_DETALHE WHERE pcdCodPlanoCapacitacao = 'P1' AND pcdCodPessoa = 7703").Select(Function(r) String.Join("|", r)))
                               ' Restoring the verification empties its list.
                               d.cmdResturaVerif.PerformClick()
                               Assert.Equal(0, d.List3.ListCount)

                               ' by lotação: everyone of PL2
                               d.SSTab1.Tab = 2
                               ' Tab 1 of SSTab2 generates by lotação, here everyone in PL2, which
                               ' is only 7702.
                               d.SSTab2.Tab = 1
                               d.List1.Clear()
                               d.List1.AddItem("PH8 - Habil P8  - (Local)") : d.List1.Selected(0) = True
                               d.txLotacI.Text = "PL2"
                               d.cmdGera.PerformClick()
                               Assert.Equal({"7702|PH8|PL2|0|0"}, Detalhes("pcdCodHabilConhecimento = 'PH8'"))

                               ' by course: the cargos of PC1, less those whose training is still valid
                               d.SSTab2.Tab = 3
                               ' With the expiry check ticked, PC1's cargo PCG gives 7701 and
                               ' 7702. 7701 has a PC1 training in the event that ended on
                               ' 10/03/2024. With the reference date 01/06/2024 and 6 months, that
                               ' training still counts, so only 7702 receives PH9.
                               d.chkVerifVctoCurso.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                               Escolhe(d.cmdPList(14), "PC1")
                               d.txeDtVctoCurso.Text = "01/06/2024"
                               d.txMesesVcto.Text = "6"
                               d.List1.Clear()
                               d.List1.AddItem("PH9 - Reciclagem  - (Local)") : d.List1.Selected(0) = True
                               d.cmdGera.PerformClick()
                               Assert.Equal({"7702|PH9|PL2|0|0"}, Detalhes("pcdCodHabilConhecimento = 'PH9'"))
                           End Sub)
                   ' The printed header gives the title, then "Plano : code - denomination", then
                   ' the version, with a line break between each.
                   Assert.Contains("Colaboradores fora do Plano de Capacitação" & Environment.NewLine & "Plano : P1 - Plano P1" & Environment.NewLine & "Versão: 1.01", papel)
                   Assert.Contains("7703-Pessoa 7703", papel)
               End Sub)
    End Sub

    ' ---- J16.1 and J16.2: one collaborator's skills ----

    <Fact>
    Public Sub DetalheIncluiEExcluiColaboradoresEHabilidades()
        Teste(Sub()
                   ' 7701 starts with PH1 and PH2 and 7702 with PH1, all at priority 0 and not
                   ' realized.
                   Pessoas(0, "INSERT INTO TRN_PLANOCAP_DETALHE VALUES ('001','P1',1,1,7701,'PH1',0,'PL1',0),('001','P1',1,1,7701,'PH2',0,'PL1',0),('001','P1',1,1,7702,'PH1',0,'PL2',0)")
                   Dim dados = ""
                   Detalhe(Sub(d)
                               ' OK answers the message for the unknown matricula 7709.
                               UI.AnswerMsgBox(DialogResult.OK)
                               Digita(d.txMatric, "7709")
                               Assert.Contains("Matrícula não encontrada.", Mensagens())

                               Digita(d.txMatric, "7701")
                               ' 7701 already has rows in the open plan, so the screen goes into
                               ' maintenance mode.
                               Assert.Equal("MODO MANUTENÇÃO", d.lblMODO.Caption)
                               ' Priority 0 is shown as "Alta" after the skill's name.
                               Assert.Equal("PH2 - Habil P2 (Alta)", d.TVPlanos.Nodes("HAB7701PH2").Text)
                               ClicaNo(d.TVPlanos, "HAB7701PH1")
                               Assert.Equal("PH1", d.txCodHabil.Text)
                               ' Index 2 is saved as priority 2 and shown as "Baixa".
                               d.cbPrioridade.ListIndex = 2
                               Programa.Clica(d, "SALVA")
                               Assert.Equal("PH1 - Habil P1 (Baixa)", d.TVPlanos.Nodes("HAB7701PH1").Text)

                               ClicaNo(d.TVPlanos, "HAB7701PH2")
                               ' Yes confirms removing PH2 from 7701.
                               UI.AnswerMsgBox(DialogResult.Yes)
                               d.cmdExcluiHabil.PerformClick()
                               d.cmdIncluiHabil.PerformClick()
                               d.cbPrioridade.ListIndex = 1
                               ' The save without a skill code shows a message, answered with OK.
                               UI.AnswerMsgBox(DialogResult.OK)
                               Programa.Clica(d, "SALVA")
                               Assert.Contains("Informe a habilidade.", Mensagens())
                               Digita(d.txCodHabil, "PH3")
                               ' Typing the code and Enter fills the skill's description.
                               Assert.Equal("Habil P3", d.lblHabil.Caption)
                               Programa.Clica(d, "SALVA")
                               ' 7701 now has PH1 at priority 2 and PH3 at priority 1. 7702's row
                               ' is untouched.
                               Assert.Equal({"7701|PH1|PL1|2|0", "7701|PH3|PL1|1|0", "7702|PH1|PL2|0|0"}, Detalhes())

                               ClicaNo(d.TVPlanos, "PES7701")
                               ' The person screen's handler is registered before cmdDados opens
                               ' it. It keeps the labels and closes the screen with OK.
                               UI.OnShown(Of fIDPessoa)(Sub(f)
                                                            dados = f.lblColab.Caption & "/" & f.lblCargo.Caption & "/" & f.lblLotacao.Caption & "/" & f.lblNroFilial.Caption
                                                            f.cmdOK.PerformClick()
                                                        End Sub)
                               d.cmdDados.PerformClick()
                               ' Yes confirms removing the collaborator, which removes every one
                               ' of 7701's rows and empties the tree.
                               UI.AnswerMsgBox(DialogResult.Yes)
                               d.cmdExcluiColab.PerformClick()
                               Assert.Equal(0, d.TVPlanos.Nodes.Count)

                               d.cmdIncluiColab.PerformClick()
                               Digita(d.txMatric, "7703")
                               ' 7703 has no rows in the plan, so the screen goes into inclusion
                               ' mode and shows 7703's lotação from PESSOA_FUNC.
                               Assert.Equal("MODO INCLUSÃO", d.lblMODO.Caption)
                               Assert.Equal("Lotacao P1", d.lblLotPlano.Caption)
                               Digita(d.txCodHabil, "PH2")
                               d.cbPrioridade.ListIndex = 1
                               Programa.Clica(d, "SALVA")
                               Assert.Equal("7703 - Pessoa 7703", d.TVPlanos.Nodes("PES7703").Text)
                           End Sub)
                   Assert.Equal("7701-Pessoa 7701/PCG-Cargo P/PL1-Lotacao P1/77-Filial P", dados)
                   ' 7701 is gone and 7703 has PH2 at priority 1.
                   Assert.Equal({"7702|PH1|PL2|0|0", "7703|PH2|PL1|1|0"}, Detalhes())
               End Sub)
    End Sub

    <Fact>
    Public Sub DetalheDeleteNaListaDeHabilidadesVazia()
        Teste(Sub()
                   ' Only the base data is inserted; the plan has no detail rows.
                   Pessoas(0)
                   Detalhe(Sub(d)
                               d.SSTab1.Tab = 2
                               d.List1.Clear()
                               ' Delete on an empty skill list must leave it empty without raising
                               ' anything.
                               Evento(d.List1, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                               Assert.Equal(0, d.List1.ListCount)
                           End Sub)
               End Sub)
    End Sub

    ' ---- J16.1: registering in an event, removing the dismissed, clearing ----

    <Fact>
    Public Sub DetalheRegistraNoEventoRemoveDemitidosELimpa()
        Teste(Sub()
                   ' 7702 holds two detail rows and the other people one each, so removing a
                   ' dismissed person removes more than one row.
                   Pessoas(0, "INSERT INTO TRN_PLANOCAP_DETALHE VALUES ('001','P1',1,1,7701,'PH1',0,'PL1',0),('001','P1',1,1,7702,'PH1',0,'PL2',0),('001','P1',1,1,7702,'PH2',0,'PL2',0),('001','P1',1,1,7703,'PH3',0,'PL1',0)",
                           "INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso) VALUES ('001','PC1','Curso P1')",
                           "INSERT INTO TRN_EVENTO (eveCodEmpresa, eveCodCurso, eveCodEvento, eveDataInicio, eveDataTermino) VALUES ('001','PC1','PE1','2024-03-01','2024-03-10')")
                   ' 7702 is dismissed on 2024-06-01.
                   Banco.Executa("UPDATE PESSOA_FIS_FUNC SET pffDtRescisao = '2024-06-01' WHERE pffCodPessoa = 7702")
                   Detalhe(Sub(d)
                               d.SSTab3.Tab = 1
                               d.cmdProxBloco.PerformClick()
                               ' The block lists all three people in the plan, the dismissed one
                               ' included.
                               Assert.Equal(3, d.List2.ListCount)
                               d.cmdSelTodos.PerformClick()
                               Assert.Equal(3, d.List2.SelectedIndices.Count)
                               d.cmdDesmTodos.PerformClick()
                               Assert.Equal(0, d.List2.SelectedIndices.Count)
                               ' Only the first person, 7701, is selected before registering.
                               d.List2.Selected(0) = True
                               Escolhe(d.cmdPList(13), "PC1")
                               Escolhe(d.cmdPList(12), "PE1")
                               d.cmdRegistra.PerformClick()
                               ' The registration adds 7701 as a participant of PC1 with situação
                               ' 0 and habilitado 0, and a CRL_TREINAMENTO row for PE1.
                               Assert.Equal({"7701|0|0"}, Banco.Linhas("SELECT evpCodPessoa, evpSituacao, evpHabilitado FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso = 'PC1'").Select(Function(r) String.Join("|", r)))
                               Assert.Equal({"7701|PE1"}, Banco.Linhas("SELECT CodPessoa, CodEvento FROM CRL_TREINAMENTO WHERE CodCurso = 'PC1'").Select(Function(r) String.Join("|", r)))

                               d.SSTab3.Tab = 2
                               ' Option 2 with the date 01/01/2024 removes people dismissed after
                               ' that date.
                               d.optVerif(2).Value = True
                               d.txeDataVerif.Text = "01/01/2024"
                               UI.AnswerMsgBox(DialogResult.OK)
                               d.cmdDemitidos.PerformClick()
                               ' The 2 in the message matches 7702's two detail rows, for one
                               ' person.
                               Assert.Contains("Foram removidos do Plano 2 Colaboradores demitidos", Mensagens())
                               Assert.Equal({"7701|PH1|PL1|0|0", "7703|PH3|PL1|0|0"}, Detalhes())

                               d.SSTab1.Tab = 4
                               d.txHCInicial.Text = "PH3"
                               UI.AnswerMsgBox(DialogResult.OK)
                               ' Without a lotação code, cleaning stops with a message, answered
                               ' with OK.
                               d.cmdLimpa.PerformClick()
                               Assert.Contains("Informe o código da lotação.", Mensagens())
                               d.txCdLotacLimp.Text = "PL1"
                               ' Yes confirms cleaning PL1 from skill PH3.
                               UI.AnswerMsgBox(DialogResult.Yes)
                               d.cmdLimpa.PerformClick()
                           End Sub)
                   ' 7701's PH1 row in PL1 remains and 7703's PH3 row in PL1 is gone.
                   Assert.Equal({"7701|PH1|PL1|0|0"}, Detalhes())
               End Sub)
    End Sub

    ' ---- J16.1, J16.3, J16.4: totals, cost per skill, the budget handed back ----

    <Fact>
    Public Sub CustoPorHabilidadeDaOsTotaisEOOrcamentoDoPlano()
        Teste(Sub()
                   ' Two skills are held in three detail rows by two people.
                   Pessoas(0, "INSERT INTO TRN_PLANOCAP_DETALHE VALUES ('001','P1',1,1,7701,'PH1',0,'PL1',0),('001','P1',1,1,7701,'PH2',0,'PL1',0),('001','P1',1,1,7702,'PH2',0,'PL2',0)")
                   Dim papel = ""
                   Dim tela = Detalhe(Sub(d)
                                          d.SSTab1.Tab = 3
                                          ' The collaborator count shows 3 for these three rows,
                                          ' and nothing is budgeted yet.
                                          Assert.Equal({"2", "3", "0,00"}, {d.lblNroHabilidades.Caption, d.lblNroColab.Caption, d.lblOrcado.Caption})
                                          UI.OnShown(Of fPlanoCapCusto)(
                                              Sub(c)
                                                  ' Row 2, column 0 of the cost grid holds PH2.
                                                  c.grCusto.Row = 2 : c.grCusto.Col = 0
                                                  Assert.Equal("PH2", c.grCusto.Text)
                                                  ' The editor's handler is registered before the
                                                  ' double click that opens it.
                                                  UI.OnShown(Of fPlanoCapCustoHCEDita)(
                                                      Sub(e)
                                                          Assert.Equal({"PH2", "Habil P2", "0", "0,00"}, {e.txCodHabil.Text, e.txDenom.Text, e.txQH.Text, e.txValor.Text})
                                                          ' A non-numeric value is refused on save with a
                                                          ' message, answered with OK.
                                                          e.txValor.Text = "muito"
                                                          UI.AnswerMsgBox(DialogResult.OK)
                                                          Programa.Clica(e, "SALVA")
                                                          e.txQH.Text = "12"
                                                          e.txValor.Text = "150"
                                                          Programa.Clica(e, "SALVA")
                                                      End Sub)
                                                  ' The double click on the grid opens the editor for
                                                  ' the current row, PH2.
                                                  Evento(c.grCusto, "OnDoubleClick", EventArgs.Empty)
                                                  c.grCusto.Col = 3
                                                  ' Column 3 shows the saved value with a decimal
                                                  ' comma.
                                                  Assert.Equal("150,00", c.grCusto.Text)
                                                  papel = Impresso(Sub() Programa.Clica(c, "IMPRIME"))
                                                  Programa.Clica(c, "SAI")
                                              End Sub)
                                          ' The cost screen opens modally here and runs the
                                          ' handlers above before the click returns.
                                          d.cmdValores.PerformClick()
                                          Assert.Contains("Informe um valor numérico.", Mensagens())
                                          ' PH2 is held by two people, so 150 × 2 = 300 is
                                          ' budgeted and 12 × 2 = 24 hours are estimated.
                                          Assert.Equal({"300,00", "24", "300,00"}, {d.lblOrcado.Caption, d.lblQHEstimada.Caption, d.lblSaldo.Caption})
                                          d.optSelecao(2).Value = True
                                          ' Selection 2 limits the totals to lotação PL2. Leaving
                                          ' tab 3 and coming back recomputes them: one skill and
                                          ' one person, for 150,00.
                                          d.txCodLotacao.Text = "PL2"
                                          d.SSTab1.Tab = 0
                                          d.SSTab1.Tab = 3
                                          Assert.Equal({"1", "1", "150,00"}, {d.lblNroHabilidades.Caption, d.lblNroColab.Caption, d.lblOrcado.Caption})
                                          ' Selection 0 is restored and tab 3 revisited before the
                                          ' screen closes.
                                          d.optSelecao(0).Value = True
                                          d.SSTab1.Tab = 0
                                          d.SSTab1.Tab = 3
                                      End Sub)
                   ' PH1 keeps a value row with zero hours and zero value.
                   Assert.Equal({"PH1|0|0", "PH2|12|150"}, Banco.Linhas("SELECT pcvCodHabilConhecimento, pcvCargaHoraria, pcvValor FROM TRN_PLANOCAP_VALORES WHERE pcvCodPlanoCapacitacao = 'P1' ORDER BY 1").Select(Function(r) String.Join("|", r)))
                   ' The printed line gives code-denomination, then hours and value in fixed-width
                   ' columns.
                   Assert.Contains("PH2-Habil P2                       C.H.=        12,00 Vlr=       150,00", papel)
                   ' After the detail closes, the header's approved budget reads 300,00, the
                   ' whole-plan total.
                   Assert.Equal("300,00", tela.txOrcamAprov.Text)
                   Assert.Equal(300.0, CDbl(Banco.Valor("SELECT capOrcamentoAprovado FROM TRN_PLANOCAP_HEADER WHERE capCodPlanoCapacitacao = 'P1'")))
               End Sub)
    End Sub

    ' ---- J16.5, J16.6, J16.7: the collective update ----

    Private Shared Sub Evento77(ByVal ParamArray lotacoes() As String)
        ' The plan is closed (status 1). Course PC1 has 8 hours and links to PH1 with 3 and to PH2
        ' with 1. Event PE1 costs 900 and has 7701 and 7702 as participants with situação 1 and
        ' concepts A and B. Both people hold PH1 in the plan.
        Pessoas(1, {"INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso, crsCargaHoraria) VALUES ('001','PC1','Curso P1',8)",
                    "INSERT INTO TRN_CURSO_HABILIDADE VALUES ('001','PC1','PH1',3),('001','PC1','PH2',1)",
                    "INSERT INTO TRN_EVENTO (eveCodEmpresa, eveCodCurso, eveCodEvento, eveValorEvento, eveDataInicio, eveDataTermino) VALUES ('001','PC1','PE1',900,'2024-03-01','2024-03-10')",
                    "INSERT INTO TRN_EVENTO_PARTICIP (evpCodEmpresa, evpCodCurso, evpCodEvento, evpCodPessoa, evpSituacao, evpConceito) VALUES ('001','PC1','PE1',7701,1,'A'),('001','PC1','PE1',7702,1,'B')",
                    "INSERT INTO TRN_PLANOCAP_DETALHE VALUES ('001','P1',1,1,7701,'PH1',0,'PL1',0),('001','P1',1,1,7702,'PH1',0,'PL2',0)"}.Concat(lotacoes).ToArray())
    End Sub

    <Fact>
    Public Sub AtualizaPlanoGravaHistoricoPerfilEResumo()
        Teste(Sub()
                   ' Only 7701 gets a lotação history, so 7702 is the one reported without a
                   ' lotação.
                   Evento77("INSERT INTO PESSOA_HIST_LOTACAO VALUES (7701,'2023-01-01','PL1')")
                   Dim tela = Plano()
                   Dim erro = "", resumo = "", papel = ""
                   ' The update screen's handler is registered before the plan screen's button
                   ' opens it.
                   UI.OnShown(Of f77PlanoCapAtualiza)(
                       Sub(f)
                           ' 01/12/2023 falls before the plan's vigência, which starts on
                           ' 2024-01-01.
                           f.txeDataInicio.Text = "01/12/2023"
                           UI.AnswerMsgBox(DialogResult.OK)
                           f.cmdAtualiza.PerformClick()
                           ' 01/03/2024 lies inside the vigência.
                           f.txeDataInicio.Text = "01/03/2024"
                           ' The error screen is read and then continued, so the update goes on
                           ' past 7702.
                           UI.OnShown(Of fPlanoCapErro)(Sub(e)
                                                            erro = e.lblMatrIUP.Caption & " " & e.lblPlanoVR.Caption & " " & e.lblCursoEvento.Caption & " " & e.lblMsg.Caption
                                                            e.cmdContinua.PerformClick()
                                                        End Sub)
                           ' The summary's first line is kept, printed and then closed.
                           UI.OnShown(Of fResumo)(Sub(r)
                                                      resumo = r.List1.List(0)
                                                      papel = Impresso(Sub() Programa.Clica(r, "IMPRIME"))
                                                      Programa.Clica(r, "SAI")
                                                  End Sub)
                           f.cmdAtualiza.PerformClick()
                           Programa.Clica(f, "SAI")
                       End Sub)
                   tela.cmdAtualiza.PerformClick()
                   Assert.Contains("Data fora da vigência do Plano!", Mensagens())
                   Assert.Equal("7702/(7702) P1/1.1 PC1/PE1 Colaborador sem Lotação!", erro)
                   Assert.Equal("*** Matr:7702 - Colaborador sem Lotação no Histórico de Lotações!", resumo)
                   Assert.Contains(resumo, papel)
                   ' 900 for 2 participants, 450 split between the course's 2 skills; PH2 is not in the plan
                   Assert.Equal({"7701|PH1|PL1|225|8|1", "7701|PH2|PL1|225|8|2"},
                                Banco.Linhas("SELECT htrCodPessoa, htrCodHabilConhecim, htrCodLotacao, htrCusto, htrCargaHoraria, htrApropriacao FROM TRN_HIST_TREINAMENTO WHERE htrCodPlanoCapacitacao = 'P1' ORDER BY 2").Select(Function(r) String.Join("|", r)))
                   ' 7701's PH1 row is now marked realized. 7702 stays as it was.
                   Assert.Equal({"7701|PH1|PL1|0|1", "7702|PH1|PL2|0|0"}, Detalhes())
                   ' The training records take situação 1 and the concepts of the participation
                   ' rows.
                   Assert.Equal({"7701|1|A", "7702|1|B"}, Banco.Linhas("SELECT CodPessoa, Situacao, Conceito FROM CRL_TREINAMENTO WHERE CodCurso = 'PC1' ORDER BY 1").Select(Function(r) String.Join("|", r)))
                   ' Only PH1's profile row appears, with group PG from HABILID and grade 3 from
                   ' TRN_CURSO_HABILIDADE, and its history row names course PC1.
                   Assert.Equal({"7701|PG|3|PC1"}, Banco.Linhas("SELECT p.CodPessoa, p.CodGrupoFator, p.OrdemGrau, h.CodCurso FROM CRL_PESSOA_PERFIL p JOIN CRL_PESSOA_PERFIL_HIST h ON h.CodPessoa = p.CodPessoa AND h.CodFator = p.CodFator WHERE p.CodFator LIKE 'P%'").Select(Function(r) String.Join("|", r)))

                   ' the plan's follow-up shows what the update realized
                   Detalhe(Sub(d)
                               Digita(d.txMatric, "7701")
                               ' The plan here is closed, and the mode reads MODO CONSULTA, where
                               ' the open plan of the earlier detail test gives MODO MANUTENÇÃO.
                               Assert.Equal("MODO CONSULTA", d.lblMODO.Caption)
                               ' Ticking follow-up adds event nodes keyed "EVE", person, skill,
                               ' then course|event.
                               d.chkPlanoAcomp.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                               Assert.Equal("PC1/PE1-", d.TVPlanos.Nodes("EVE7701PH1PC1|PE1").Text)
                               d.SSTab1.Tab = 3
                               ' only the skill in the plan (PH1) counts as the plan's investment
                               Assert.Equal({"225,00", "1", "1", "8"}, {d.lblInvest.Caption, d.lblAtivRealizada.Caption, d.lblColabTreinados.Caption, d.lblQHRealizada.Caption})
                           End Sub)
               End Sub)
    End Sub

    ''' <summary>
    ''' Only 7702 has a lotação history here, so 7701 is reported without one. Choosing Interrompe
    ''' leaves no history rows and no detail marked realized.
    ''' </summary>
    <Fact>
    Public Sub AtualizaPlanoInterrompidoNoErroParaOResto()
        Teste(Sub()
                   Evento77("INSERT INTO PESSOA_HIST_LOTACAO VALUES (7702,'2023-01-01','PL2')")
                   Dim tela = Plano()
                   UI.OnShown(Of f77PlanoCapAtualiza)(
                       Sub(f)
                           UI.OnShown(Of fPlanoCapErro)(Sub(e) e.cmdInterrompe.PerformClick())
                           ' The summary is still shown after the interruption and is closed with
                           ' SAI.
                           UI.OnShown(Of fResumo)(Sub(r) Programa.Clica(r, "SAI"))
                           f.cmdAtualiza.PerformClick()
                           Programa.Clica(f, "SAI")
                       End Sub)
                   tela.cmdAtualiza.PerformClick()
                   Assert.Equal(0, CInt(Banco.Valor("SELECT COUNT(*) FROM TRN_HIST_TREINAMENTO WHERE htrCodPlanoCapacitacao = 'P1'")))
                   Assert.Equal({"7701|PH1|PL1|0|0", "7702|PH1|PL2|0|0"}, Detalhes())
               End Sub)
    End Sub

    ''' <summary>
    ''' The course's hours are set to NULL before the update runs.
    ''' </summary>
    <Fact>
    Public Sub AtualizaPlanoComCursoSemCargaHoraria()
        Teste(Sub()
                   Evento77("INSERT INTO PESSOA_HIST_LOTACAO VALUES (7701,'2023-01-01','PL1')")
                   Banco.Executa("UPDATE TRN_CURSO SET crsCargaHoraria = NULL WHERE crsCodCurso = 'PC1'")
                   Dim tela = Plano()
                   Dim resumo = ""
                   UI.OnShown(Of f77PlanoCapAtualiza)(
                       Sub(f)
                           UI.OnShown(Of fPlanoCapErro)(Sub(e) e.cmdInterrompe.PerformClick())
                           UI.OnShown(Of fResumo)(Sub(r)
                                                      resumo = r.List1.List(0)
                                                      Programa.Clica(r, "SAI")
                                                  End Sub)
                           f.cmdAtualiza.PerformClick()
                           Programa.Clica(f, "SAI")
                       End Sub)
                   tela.cmdAtualiza.PerformClick()
                   ' The summary reports the course with zero hours.
                   Assert.Equal("*** Curso:PC1 - carga horária zerada", resumo)
                   ' Both of 7701's skill rows are still written to the history.
                   Assert.Equal(2, CInt(Banco.Valor("SELECT COUNT(*) FROM TRN_HIST_TREINAMENTO WHERE htrCodPlanoCapacitacao = 'P1'")))
               End Sub)
    End Sub

    ' ---- J16.8: history notes ----

    <Fact>
    Public Sub HistoricoGuardaNotasDoPlanoAberto()
        Teste(Sub()
                   ' The plan is open, which the history notes screen needs for adding.
                   Dados("INSERT INTO TRN_PLANOCAP_HEADER VALUES ('001','P1',1,1,'Plano P1','2024-01-01','2024-12-31',0,1000)")
                   Dim tela = Plano()
                   Dim nota = ""
                   UI.OnShown(Of fPlanoCapHistorico)(Sub(h)
                                                         Programa.Clica(h, "INCLUI")
                                                         ' A single blank is refused on save with a message,
                                                         ' answered with OK.
                                                         h.txHistorico.Text = " "
                                                         UI.AnswerMsgBox(DialogResult.OK)
                                                         Programa.Clica(h, "SALVA")
                                                         h.txHistorico.Text = "Nota do plano P1"
                                                         Programa.Clica(h, "SALVA")
                                                         ' Clicking the root and then the second node loads
                                                         ' the saved note's date and text into the fields.
                                                         ClicaNo(h.TVDatas, "Root")
                                                         ClicaNo(h.TVDatas, h.TVDatas.Nodes(2).Key)
                                                         nota = h.txeDtHistorico.Text & " " & h.txHistorico.Text
                                                         Programa.Clica(h, "SAI")
                                                     End Sub)
                   tela.cmdHistorico.PerformClick()
                   Assert.Contains("Conteúdo inválido ou não informado.", Mensagens())
                   ' The note's date is today's, shown as dd/MM/yyyy.
                   Assert.Equal(Today.ToString("dd/MM/yyyy") & " Nota do plano P1", nota)
                   ' The note is stored against version 1, revision 1.
                   Assert.Equal({"1|1|Nota do plano P1"}, Banco.Linhas("SELECT pchVersao, pchRevisao, pchHistorico FROM TRN_PLANOCAP_HISTORICO WHERE pchCodPlanoCapacitacao = 'P1'").Select(Function(r) String.Join("|", r)))
               End Sub)
    End Sub

    ' ---- J16.9: supplement ----

    <Fact>
    Public Sub SuplementacaoAtualizaFechaCriaVersaoEImprime()
        Teste(Sub()
                   ' The plan is closed, and PL1 and PL2 exist for the lotação search.
                   Dados("INSERT INTO TRN_PLANOCAP_HEADER VALUES ('001','P1',1,1,'Plano P1','2024-01-01','2024-12-31',1,1000)",
                         "INSERT INTO LOTACAO VALUES ('001','PL1','Lotacao P1',0),('001','PL2','Lotacao P2',0)")
                   Dim tela = Plano()
                   Dim papel = ""
                   UI.OnShown(Of fPlanoCapSuplemento)(
                       Sub(f)
                           ' The screen opens on supplement version 01 with the operation
                           ' "Fechar".
                           Assert.Equal({"01", "Fechar"}, {f.cbNroVersao.Text, f.cmdOperacao.Caption})
                           f.txLotacI.Text = "PL1" : f.txLotacF.Text = "PL2"
                           ' Searching PL1 to PL2 fills the grid with row 1 for PL1 and row 2 for
                           ' PL2, column 1 holding the name.
                           f.cmdBusca.PerformClick()
                           f.grLotac.Row = 2 : f.grLotac.Col = 1
                           Assert.Equal("Lotacao P2", f.grLotac.Text)
                           f.grLotac.Row = 1
                           ' Clicking row 1 makes PL1 the lotação that receives the value.
                           Evento(f.grLotac, "OnClick", EventArgs.Empty)
                           f.txValor.Text = "x"
                           ' "x" followed by Enter is refused with a message, answered with OK.
                           UI.AnswerMsgBox(DialogResult.OK)
                           Evento(f.txValor, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                           f.txValor.Text = "250"
                           Evento(f.txValor, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                           ' The supplement total becomes 250,00 after 250 is entered for PL1.
                           Assert.Equal("250,00", f.lblTotalSup.Caption)
                           f.cmdAtualiza.PerformClick()
                           papel = Impresso(Sub() Programa.Clica(f, "IMPRIME"))
                           ' Closing version 01 turns the operation into "Nova Versão". The next
                           ' click opens version 02 with "Fechar" again.
                           f.cmdOperacao.PerformClick()
                           Assert.Equal("Nova Versão", f.cmdOperacao.Caption)
                           f.cmdOperacao.PerformClick()
                           Assert.Equal({"02", "Fechar"}, {f.cbNroVersao.Text, f.cmdOperacao.Caption})
                           Programa.Clica(f, "SAI")
                       End Sub)
                   tela.cmdSuplemento.PerformClick()
                   Assert.Contains("Informe um valor numérico.", Mensagens())
                   ' Version 1 is closed (status 1) and version 2 open (status 0).
                   Assert.Equal({"1|1", "2|0"}, Banco.Linhas("SELECT suhVersaoSuplementacao, suhStatus FROM TRN_PLANOCAP_SUPLVERSAO WHERE suhCodPlanoCapacitacao = 'P1' ORDER BY 1").Select(Function(r) String.Join("|", r)))
                   ' Version 2 copies version 1's values, PL2's zero included.
                   Assert.Equal({"1|PL1|250", "1|PL2|0", "2|PL1|250", "2|PL2|0"}, Banco.Linhas("SELECT spcVersaoSuplementacao, spcCodLotacao, spcValorSuplementar FROM TRN_PLANOCAP_SUPLEMENTO WHERE spcCodPlanoCapacitacao = 'P1' ORDER BY 1, 2").Select(Function(r) String.Join("|", r)))
                   ' 250 (version 1, PL1) + 250 (version 2, PL1) + 0 + 0 = 500,00.
                   Assert.Equal("500,00", tela.txOrcamSuplem.Text)
                   Assert.Contains("Versão da Suplementação: 01", papel)
                   ' Each lotação prints its code and name on one line and four value columns on
                   ' the next, 250,00 in the third.
                   Assert.Contains("PL1                Lotacao P1" & Environment.NewLine & "                             0,00            0,00          250,00            0,00", papel)
               End Sub)
    End Sub

    ' ---- J16.10: transfer of histories ----

    <Fact>
    Public Sub TransfereHistoricosParaOutroPlanoEDesfaz()
        Teste(Sub()
                   ' Both plans are closed, P1 in 2024 and P2 in 2025. One history row of 225 for
                   ' 7701 sits in P1.
                   Dados("INSERT INTO TRN_PLANOCAP_HEADER VALUES ('001','P1',1,1,'Plano P1','2024-01-01','2024-12-31',1,1000),('001','P2',1,1,'Plano P2','2025-01-01','2025-12-31',1,1000)",
                         "INSERT INTO TRN_HIST_TREINAMENTO (htrCodPessoa, htrCodCurso, htrCodEvento, htrCodHabilConhecim, htrCodLotacao, htrCodEmpresa, htrCodPlanoCapacitacao, htrVersaoPlano, htrRevisaoPlano, htrCusto, htrCargaHoraria) VALUES (7701,'PC1','PE1','PH1','PL1','001','P1',1,1,225,8)")
                   Dim tela = Plano()
                   Dim transferido As List(Of Object()) = Nothing
                   UI.OnShown(Of fPlanoCapTransfer)(Sub(f)
                                                        ' Choosing P1, the origin, as destination shows a
                                                        ' message, answered by the OK passed to Escolhe.
                                                        Escolhe(f.cmdPlist(3), "P1", DialogResult.OK)
                                                        Assert.Contains("Plano destino tem que ser diferente do origem!", Mensagens())
                                                        Escolhe(f.cmdPlist(3), "P2")
                                                        ' Two Yes answers confirm the transfer's questions
                                                        ' before the click.
                                                        UI.AnswerMsgBox(DialogResult.Yes)
                                                        UI.AnswerMsgBox(DialogResult.Yes)
                                                        f.cmdTransfere.PerformClick()
                                                        Assert.Equal("Concluído!", f.lblTransferindo.Caption)
                                                        ' The row is read mid-screen, after the transfer: it
                                                        ' is in P2 with origin P1 and cost 225.
                                                        transferido = Banco.Linhas("SELECT htrCodPlanoCapacitacao, htrCodPlanoOrigem, htrCusto FROM TRN_HIST_TREINAMENTO WHERE htrCodPessoa = 7701")
                                                        ' Option 1 undoes the transfer, again confirmed by
                                                        ' two Yes answers.
                                                        f.optOperacao(1).Value = True
                                                        UI.AnswerMsgBox(DialogResult.Yes)
                                                        UI.AnswerMsgBox(DialogResult.Yes)
                                                        f.cmdTransfere.PerformClick()
                                                        f.cmdOK.PerformClick()
                                                    End Sub)
                   ' The designer keeps this button hidden; the screen behind it is reached as its click does.
                   tela.cmdTransfer.Visible = True
                   tela.cmdTransfer.PerformClick()
                   Assert.Equal({"P2|P1|225"}, transferido.Select(Function(r) String.Join("|", r)))
                   ' After undoing, the row is back in P1, the origin column reads empty and the
                   ' cost is unchanged.
                   Assert.Equal({"P1||225"}, Banco.Linhas("SELECT htrCodPlanoCapacitacao, htrCodPlanoOrigem, htrCusto FROM TRN_HIST_TREINAMENTO WHERE htrCodPessoa = 7701").Select(Function(r) String.Join("|", r)))
               End Sub)
    End Sub
End Class
