Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Treinamentos › Seleção (with its attribute and factor editors and its execution), Treinamentos
''' por Cargo, Importação Treinamentos, Visualização e Efetivação and Solicitação de Treinamentos,
''' driven from MDITrein's menus. Test rows: codes starting with S, people 9101 to 9109.
''' </summary>
Public Class SelecaoTests
    ' --- the tests' own rows ---

    ''' <summary>Course S01 (event SE1) and S02; attributes 1 Cargo and 2 Lotação; factor SF of group
    ''' SG; people 9101 Ana, 9102 Bia, 9103 Caio, 9104 Davi (candidate), 9105 Eva (dismissed) of
    ''' company 001, branch 91, with their position, lotação and grade of SF.</summary>
    Private Shared Sub Dados()
        ' Clears the rows of earlier runs, keyed by the S codes and the 9101 to 9109 range. FILIAL
        ' and MATRICULA_EXTERNA have no condition, so they are emptied whole and only the branch
        ' and registrations inserted below exist. TRN_IDENT_ATR rows with an empty identification
        ' code go too.
        For Each t In {"TRN_CURSO WHERE crsCodCurso LIKE 'S%'", "TRN_EVENTO WHERE eveCodCurso LIKE 'S%'", "TRN_IDENTIFICACAO WHERE idtCodIdent LIKE 'S%'",
                       "TRN_IDENT_ATR WHERE idaCodIdent LIKE 'S%' OR idaCodIdent = ''", "TRN_IDENT_FAT WHERE idfCodIdent LIKE 'S%'", "TRN_PREREQ_ATR WHERE praCodCurso LIKE 'S%'",
                       "TRN_PREREQ_FAT WHERE prfCodCurso LIKE 'S%'", "TRN_ATRIBUTO WHERE atrCodAtributo IN (1, 2)", "CAD_GRUPO_FATOR WHERE CodGrupoFator = 'SG'",
                       "CAD_FATOR WHERE CodGrupoFator = 'SG'", "CAD_FATOR_GRAU WHERE CodFator = 'SF'", "TRN_EVENTO_PARTICIP WHERE evpCodCurso LIKE 'S%'",
                       "CRL_TREINAMENTO WHERE CodCurso LIKE 'S%'", "TIPO_PESSOA WHERE tppCodTipoPessoa = 'S1'", "FILIAL",
                       "MATRICULA_EXTERNA", "PESSOA_PESS WHERE pesCodPessoa BETWEEN 9101 AND 9109",
                       "PESSOA_FIS_FUNC WHERE pffCodPessoa BETWEEN 9101 AND 9109", "PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 9101 AND 9109",
                       "CRL_PESSOA_PERFIL WHERE CodPessoa BETWEEN 9101 AND 9109"}
            Banco.Executa("DELETE FROM " & t)
        Next
        ' Both courses and the event belong to company 001, the company the other screens and the
        ' report filter use.
        Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso, crsHabilitado) VALUES ('001', 'S01', 'Curso S', 0), ('001', 'S02', 'Curso S2', 0)")
        Banco.Executa("INSERT INTO TRN_EVENTO (eveCodEmpresa, eveCodCurso, eveCodEvento, eveTituloEvento, eveSituacao) VALUES ('001', 'S01', 'SE1', 'Turma S', 1)")
        ' Each attribute names the person column it is compared with: Cargo reads pffCodCargo and
        ' Lotação reads pfuCodLotacao, which are the columns filled per person below.
        Banco.Executa("INSERT INTO TRN_ATRIBUTO (atrCodAtributo, atrDenominacao, atrTipoAtributo, atrTamanho, atrCampo) VALUES (1, 'Cargo', 0, 10, 'pffCodCargo'), (2, 'Lotação', 0, 10, 'pfuCodLotacao')")
        Banco.Executa("INSERT INTO CAD_GRUPO_FATOR VALUES ('SG', 'Grupo S')")
        Banco.Executa("INSERT INTO CAD_FATOR VALUES ('SF', 'SG', 'Fator S')")
        ' Factor SF has two grades, Básico 1 and Médio 2. The factor dialog's second grade, index
        ' 1, is therefore grade 2.
        Banco.Executa("INSERT INTO CAD_FATOR_GRAU VALUES ('SF', 'Básico', 1), ('SF', 'Médio', 2)")
        ' Person type S1 points at registration group SA, which every MATRICULA_EXTERNA row below
        ' uses.
        Banco.Executa("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppCodAgrupMatr) VALUES ('S1', 'Tipo S', 'SA')")
        Banco.Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 91, 'Filial S', 0)")
        ' Each entry holds code|name|candidate flag|situation|cargo|lotação|SF grade. For example,
        ' "9104|S Davi|1|1|SC1|SL1|3" is a candidate in situation 1 with cargo SC1, lotação SL1
        ' and grade 3.
        For Each p In {"9101|S Ana|0|1|SC1|SL1|2", "9102|S Bia|0|1|SC2|SL2|2", "9103|S Caio|0|1|SC1|SL1|1", "9104|S Davi|1|1|SC1|SL1|3", "9105|S Eva|0|3|SC1|SL1|2"}
            Dim c = p.Split("|"c)
            ' The external registration is the person code minus 9000, so 9101 gets 101. The
            ' screens show "101 - S Ana" from this, and the import file's registration 0000000101
            ' maps back to 9101.
            Banco.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteNroFilial, mteCodAgrupMatr, mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteCandidato, mteUltSituacao)" &
                          " VALUES ('001', 91, 'SA', ?, ?, ?, ?, ?)", c(0), CInt(c(0)) - 9000, c(1), c(2), c(3))
            Banco.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesNomeExtenso) VALUES (?, ?)", c(0), c(1))
            Banco.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (?, ?)", c(0), c(4))
            Banco.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao) VALUES (?, ?)", c(0), c(5))
            ' The profile row gives each person a grade of factor SF in group SG, which the factor
            ' conditions test.
            Banco.Executa("INSERT INTO CRL_PESSOA_PERFIL VALUES (?, 'SG', 'SF', ?)", c(0), c(6))
        Next
    End Sub

    ''' <summary>
    ''' Flattens a query into one string, with columns joined by "|" and rows by ";". Rows (9101,1)
    ''' and (9102,0) give "9101|1;9102|0", and no rows give "".
    ''' </summary>
    Private Shared Function Tabela(ByVal sql As String) As String
        Return String.Join(";", Banco.Linhas(sql).Select(Function(r) String.Join("|", r)))
    End Function

    ' --- a user's gestures ---

    ''' <summary>Runs act once the handler that calls it has returned, from the message loop of the
    ''' modal screen f, so that the screens act opens are answered by the handlers it queues.</summary>
    Private Shared Sub Depois(ByVal f As Form, ByVal act As Action)
        ' BeginInvoke posts the delegate to f's message queue, so act runs only once the Shown
        ' handler has returned and f's modal loop pumps it. Acting inside the handler would open
        ' nested screens before f finished showing.
        f.BeginInvoke(New MethodInvoker(Sub() act()))
    End Sub

    ''' <summary>A click (or a double click, which clicks first) on a grid cell.</summary>
    Private Shared Sub Clique(ByVal g As Control, ByVal linha As Integer, ByVal coluna As Integer, Optional ByVal duplo As Boolean = False)
        ' The grid is typed as Control, so Row and Col are set by late binding. The handlers read
        ' these to learn which cell was hit.
        CallByName(g, "Row", CallType.Let, linha) : CallByName(g, "Col", CallType.Let, coluna)
        ' OnClick and OnDoubleClick are protected members of Control and are reached by
        ' reflection. A double click raises Click first, as a real mouse does.
        For Each evento In If(duplo, {"OnClick", "OnDoubleClick"}, {"OnClick"})
            GetType(Control).GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {EventArgs.Empty})
        Next
        ' Lets the handlers' queued messages run before the caller checks the grid or the
        ' database.
        UI.Pump()
    End Sub

    ''' <summary>Answers the next file dialog by typing caminho as its file name and pressing Open.</summary>
    Private Shared Sub EscolheArquivo(ByVal caminho As String)
        ' The file dialog is modal and blocks the call that opens it. A timer ticking every 100 ms
        ' runs inside that dialog's message loop and answers it from there.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm")
                                ' The dialog is not up yet, so the timer waits for the next tick.
                                If f Is Nothing Then Exit Sub
                                ' Stopping at the first dialog found means each call answers
                                ' exactly one dialog. A second file choice needs a second call.
                                tm.Stop()
                                Dim rotulo = f.Controls.OfType(Of Label)().First(Function(l) l.Text = "File name:")
                                ' The file-name box is taken as the plain ComboBox, excluding
                                ' subclasses, whose top is nearest the "File name:" label. Other
                                ' combo boxes on the dialog are passed over.
                                f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) Math.Abs(c.Top - rotulo.Top)).First().Text = caminho
                                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>The Seleção screen with identification codigo chosen from its pick list.</summary>
    Private Shared Function AbreSelecao(ByVal codigo As String) As f77Selecao
        ' Item 6 of the mnuTrnOpc menu opens the Seleção screen.
        Dim tela = CType(Programa.Menu("mnuTrnOpc", 6), f77Selecao)
        ' The choice is made before the pick-list button is pressed, so it is ready when the list
        ' appears.
        Escolhe(codigo)
        tela.cmdPlist(0).PerformClick()
        Return tela
    End Function

    ''' <summary>Includes an identification for event SE1 of course S01; when recusada the save's
    ''' message is answered.</summary>
    Private Shared Sub NovaIdentificacao(ByVal tela As f77Selecao, ByVal codigo As String, ByVal descricao As String, Optional ByVal recusada As Boolean = False)
        ' INCLUI starts a new identification, and SALVA at the end inserts it.
        Programa.Clica(tela, "INCLUI")
        tela.txCdIdent.Text = codigo
        tela.txDescr.Text = descricao
        tela.txeDataIdent.Text = "01/02/2024"
        ' Course S01 is picked through cmdPlist(2) before event SE1 is picked through cmdPlist(1).
        ' The event belongs to that course.
        Escolhe("S01")
        tela.cmdPlist(2).PerformClick()
        Escolhe("SE1")
        tela.cmdPlist(1).PerformClick()
        ' A refused save shows a message box, and its answer must be set up before SALVA opens it.
        If recusada Then UI.AnswerMsgBox(DialogResult.OK)
        Programa.Clica(tela, "SALVA")
    End Sub

    ''' <summary>Runs the selection on the execution screen with the given options; the names listed.</summary>
    Private Shared Function Executa(ByVal ex As f76SelecaoExecuta, ByVal forma As Integer) As String
        ' optAval(forma) picks how people are separated. The tests show 0 for the attributes only,
        ' 1 for the factors only, 2 for either and 3 for both.
        ex.optAval(forma).Value = True
        ex.cmdExecuta.PerformClick()
        ' Each result item is cut to the text between its first hyphen and the next "*", then
        ' trimmed. An item "x - S Ana * y" yields "S Ana". An empty list yields "".
        Return String.Join(",", Enumerable.Range(0, ex.List1.ListCount).Select(Function(i) ex.List1.List(i).Split("-"c)(1).Split("*"c)(0).Trim()))
    End Function

    ' --- J20 Seleção ---

    <Fact>
    Public Sub SelecaoMontaAFichaExecutaERegistraOsEscolhidos()
        ' Each test starts the program and rebuilds its rows, so the tests do not depend on each
        ' other's order.
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   ' The course asks for position SC1 (linked by E): the new identification copies it.
                   Banco.Executa("INSERT INTO TRN_PREREQ_ATR VALUES ('001', 'S01', 1, 1, 0, 0, 'SC1', 0, 1)")
                   ' A factor prerequisite of grade 2 of SF for course S01. The new identification
                   ' copies it as its factor row.
                   Banco.Executa("INSERT INTO TRN_PREREQ_FAT VALUES ('001', 'S01', 'SF', 2, 0, 0, 0)")
                   Dim tela = CType(Programa.Menu("mnuTrnOpc", 6), f77Selecao)
                   NovaIdentificacao(tela, "S1", "Seleção S1")
                   ' The identification row is saved with origin 0.
                   Assert.Equal("001|S1|S01|SE1|Seleção S1|0", Tabela("SELECT idtCodEmpresa, idtCodIdent, idtCodCurso, idtCodEvento, idtDescricao, idtOrigem FROM TRN_IDENTIFICACAO WHERE idtCodIdent = 'S1'"))
                   ' The copied attribute row is sequence 1, attribute 1 (Cargo), condition 0,
                   ' value SC1, link 1.
                   Assert.Equal("1|1|0|SC1|1", Tabela("SELECT idaNroSequencial, idaCodAtributo, idaCondicao, idaValorAtributo, idaLigacao FROM TRN_IDENT_ATR WHERE idaCodIdent = 'S1'"))
                   ' The copied factor row has an empty group, factor SF and grade 2.
                   Assert.Equal("|SF|2", Tabela("SELECT idfCodGrupoFator, idfCodFator, idfCodGrau FROM TRN_IDENT_FAT WHERE idfCodIdent = 'S1'"))

                   ' Reopening S1 through its pick list fills the attribute and factor grids from
                   ' the saved rows.
                   Escolhe("S1")
                   tela.cmdPlist(0).PerformClick()
                   ' Grid columns 3, 5 and 7 show the attribute's name, its value and its link.
                   ' Link 1 is shown as "E".
                   Assert.Equal("Cargo|SC1|E", Celula(tela.grAtr, 1, 3) & "|" & Celula(tela.grAtr, 1, 5) & "|" & Celula(tela.grAtr, 1, 7))
                   ' The editor handler is registered before cmdIncluiAtr opens the editor,
                   ' because the click does not return until the modal editor closes. The editor
                   ' proposes sequence 2, one past the existing row.
                   UI.OnShown(Of f76SelecaoAtributoEdita)(Sub(f) Depois(f, Sub()
                                                                                  Assert.Equal("2", f.txNroSeq.Text)
                                                                                  Escolhe("2")
                                                                                  f.cmdPlist.PerformClick()
                                                                                  f.txValor.Text = "SL1"
                                                                                  Programa.Clica(f, "SALVA")
                                                                              End Sub))
                   tela.cmdIncluiAtr.PerformClick()
                   Assert.Equal("Lotação|SL1", Celula(tela.grAtr, 2, 3) & "|" & Celula(tela.grAtr, 2, 5))

                   ' Switching to the factors tab, then pumping, lets the tab's change handler run
                   ' before the factor buttons are used.
                   tela.SSTab1.Tab = 1
                   UI.Pump()
                   UI.OnShown(Of f76SelecaoFatorEdita)(Sub(f) Depois(f, Sub()
                                                                               Escolhe("SG")
                                                                               f.cmdPickList.PerformClick()
                                                                               ' This handler is registered inside the factor
                                                                               ' editor before cmdPlst opens the factor dialog.
                                                                               ' Pumping after selecting the first factor fills its
                                                                               ' grades list, and item 1 is grade 2, Médio.
                                                                               UI.OnShown(Of CRFatorMgr80.FatoresDialogo)(Sub(d) Depois(d, Sub()
                                                                                                                                              d.lvFatores.Items(0).Selected = True
                                                                                                                                              UI.Pump()
                                                                                                                                              d.lvGraus.Items(1).Selected = True
                                                                                                                                              d.cmdSeleciona.PerformClick()
                                                                                                                                          End Sub))
                                                                               f.cmdPlst.PerformClick()
                                                                               Programa.Clica(f, "SALVA")
                                                                           End Sub))
                   tela.cmdIncluiFat.PerformClick()
                   ' Columns 0, 1, 3 and 5 of the factor row show group, factor, description and
                   ' grade. The description reads "* Grau" here.
                   Assert.Equal("SG|SF|Fator S   * Grau|2", String.Join("|", {0, 1, 3, 5}.Select(Function(c) Celula(tela.grFat, 1, c))))

                   ' Verifica checks the conditions, and only a passing check enables Executa.
                   tela.cmdVerifica.PerformClick()
                   Assert.True(tela.cmdExecuta.Enabled)
                   tela.cmdExecuta.PerformClick()
                   Dim ex = Programa.Telas.f76SelecaoExecuta
                   Assert.Equal("S1", ex.txCdIdent.Text)
                   ' chkCand(0) starts checked and covers candidates. Checking chkCand(1) adds the
                   ' other people, so all five are searched.
                   ex.chkCand(1).Value = 1
                   ' Both the attributes (SC1 and SL1) and grade 2 of SF: Bia, Caio and Davi are left out.
                   Assert.Equal("S Ana,S Eva", Executa(ex, 3))
                   ' The two found names are checked through the selected state of the list's
                   ' first two items.
                   ex.cmdDesmTodos.PerformClick()
                   Assert.False(ex.List1.Selected(0) Or ex.List1.Selected(1))
                   ex.cmdSelTodos.PerformClick()
                   Assert.True(ex.List1.Selected(0) And ex.List1.Selected(1))
                   ' Unselecting S Eva at index 1 leaves only S Ana to be registered.
                   ex.List1.Selected(1) = False
                   ' Course S01 and event SE1 are chosen on the execution screen before Registra,
                   ' and the registration goes into that event.
                   Escolhe("S01")
                   ex.cmdPlist(0).PerformClick()
                   Escolhe("SE1")
                   ex.cmdPlist(1).PerformClick()
                   ex.cmdRegistra.PerformClick()
                   ' Only the selected S Ana (9101) is registered, with situation 0, in the
                   ' event's participants and in CRL_TREINAMENTO.
                   Assert.Equal("9101|0", Tabela("SELECT evpCodPessoa, evpSituacao FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso = 'S01'"))
                   Assert.Equal("9101", Tabela("SELECT CodPessoa FROM CRL_TREINAMENTO WHERE CodCurso = 'S01'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExecucaoSeparaPorAtributosFatoresCandidatosEEmpresa()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   ' (lotação SL2 OU lotação SL9) E cargo contém "C2" — Bia; grade of SF other than 2 — Caio, Davi.
                   Banco.Executa("INSERT INTO TRN_IDENTIFICACAO (idtCodEmpresa, idtCodIdent, idtCodCurso, idtCodEvento, idtDescricao, idtOrigem) VALUES ('001', 'S2', 'S01', 'SE1', 'Regras', 1)")
                   Banco.Executa("INSERT INTO TRN_IDENT_ATR VALUES ('001', 'S2', 1, 1, 2, 0, 'SL2', 0, 2), ('001', 'S2', 2, 0, 2, 0, 'SL9', 1, 1), ('001', 'S2', 3, 0, 1, 7, 'C2', 0, 0)")
                   ' A factor condition on grade 2 of SF for S2.
                   Banco.Executa("INSERT INTO TRN_IDENT_FAT VALUES ('001', 'S2', 'SG', 'SF', 2, 0, 0, 3)")
                   ' S Fabio belongs to company 002 and has no branch, cargo or lotação rows. Only
                   ' his grade 1 profile below can match, and only when all companies are
                   ' searched.
                   Banco.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteCandidato, mteUltSituacao) VALUES ('002', 9106, 106, 'S Fabio', 0, '1')")
                   Banco.Executa("INSERT INTO CRL_PESSOA_PERFIL VALUES (9106, 'SG', 'SF', 1)")
                   Dim tela = AbreSelecao("S2")
                   tela.cmdVerifica.PerformClick()
                   tela.cmdExecuta.PerformClick()
                   Dim ex = Programa.Telas.f76SelecaoExecuta
                   ' Candidates only (the screen's start).
                   Assert.Equal("S Davi", Executa(ex, 1))
                   ' With the other people added, the attributes alone give Bia, the factors alone
                   ' give Caio and Davi, and mode 2 joins the two lists.
                   ex.chkCand(1).Value = 1
                   Assert.Equal("S Bia", Executa(ex, 0))
                   Assert.Equal("S Caio,S Davi", Executa(ex, 1))
                   Assert.Equal("S Bia,S Caio,S Davi", Executa(ex, 2))
                   ' Employees only, active ones only, all companies.
                   ex.chkCand(0).Value = 0
                   ex.chkDesligado.Value = 0
                   ex.OptEmp(1).Value = True
                   ' Davi leaves with the candidates, and S Eva leaves as dismissed. S Fabio of
                   ' company 002 joins through his grade 1.
                   Assert.Equal("S Caio,S Fabio", Executa(ex, 1))
                   ' The search result table keeps S Fabio's company 002, registration 106 and
                   ' name. Its origin columns mark him as found by the factor (1), not by the
                   ' attributes (0).
                   Assert.Equal("002|106|S Fabio|0|1", Tabela("SELECT setCodEmpPessoa, setMatricula, setNomePessoa, setOrigAtr, setOrigFat FROM TRN_RESULT_PSQATR WHERE setCodPessoa = 9106"))
                   ' No one meets both kinds of condition, so the list is empty and Registra stays
                   ' disabled.
                   Assert.Equal("", Executa(ex, 3))
                   Assert.False(ex.cmdRegistra.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelecaoVerificaEditaERemoveAtributosEFatoresEExclui()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Banco.Executa("INSERT INTO TRN_IDENTIFICACAO (idtCodEmpresa, idtCodIdent, idtCodCurso, idtCodEvento, idtDescricao, idtOrigem) VALUES ('001', 'S3', 'S01', 'SE1', 'Edição', 1)")
                   ' Both attribute rows have link 0, which Verifica refuses as an invalid E/OU
                   ' link.
                   Banco.Executa("INSERT INTO TRN_IDENT_ATR VALUES ('001', 'S3', 1, 0, 1, 0, 'SC1', 0, 0), ('001', 'S3', 2, 0, 2, 0, 'SL1', 0, 0)")
                   Banco.Executa("INSERT INTO TRN_IDENT_FAT VALUES ('001', 'S3', 'SG', 'SF', 2, 0, 0, 6)")
                   Dim tela = AbreSelecao("S3")
                   ' Two conditions with no link between them.
                   UI.AnswerMsgBox(DialogResult.OK)
                   tela.cmdVerifica.PerformClick()
                   Assert.Contains("Ligação E/OU inválida", UI.Messages.Last())
                   Assert.False(tela.cmdExecuta.Enabled)

                   ' The double click on row 1 opens the attribute editor on that row, showing its
                   ' value SC1. The link is set to option 1 and the value becomes SC2.
                   UI.OnShown(Of f76SelecaoAtributoEdita)(Sub(f) Depois(f, Sub()
                                                                                  Assert.Equal("SC1", f.txValor.Text)
                                                                                  f.optLig(1).Value = True
                                                                                  f.txValor.Text = "SC2"
                                                                                  Programa.Clica(f, "SALVA")
                                                                              End Sub))
                   Clique(tela.grAtr, 1, 0, duplo:=True)
                   ' Only row 1 changes, getting link 1 and value SC2. Row 2 keeps link 0 and SL1.
                   Assert.Equal("1|SC2;0|SL1", Tabela("SELECT idaLigacao, idaValorAtributo FROM TRN_IDENT_ATR WHERE idaCodIdent = 'S3' ORDER BY idaNroSequencial"))
                   ' The grid is refreshed after the editor saves, and the new link shows as "E".
                   Assert.Equal("SC2|E", Celula(tela.grAtr, 1, 5) & "|" & Celula(tela.grAtr, 1, 7))
                   tela.cmdVerifica.PerformClick()
                   Assert.True(tela.cmdExecuta.Enabled)

                   ' A single click only selects row 2. The Yes answer confirms the removal that
                   ' cmdExcluiAtr asks about.
                   Clique(tela.grAtr, 2, 0)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   tela.cmdExcluiAtr.PerformClick()
                   ' Only sequence 1 remains; the other row is gone.
                   Assert.Equal("1", Tabela("SELECT idaNroSequencial FROM TRN_IDENT_ATR WHERE idaCodIdent = 'S3'"))
                   tela.SSTab1.Tab = 1
                   UI.Pump()
                   ' This factor row's description reads "* Fator", where the first test's reads
                   ' "* Grau".
                   Assert.Equal("Fator S   * Fator", Celula(tela.grFat, 1, 3))
                   Clique(tela.grFat, 1, 0)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   tela.cmdExcluiFat.PerformClick()
                   Assert.Equal("", Tabela("SELECT idfCodFator FROM TRN_IDENT_FAT WHERE idfCodIdent = 'S3'"))

                   ' EXCLUI asks for confirmation, deletes the identification and clears the code
                   ' field.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal("", Tabela("SELECT idtCodIdent FROM TRN_IDENTIFICACAO WHERE idtCodIdent = 'S3'"))
                   Assert.Equal("", tela.txCdIdent.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelecaoRecusaFaltasERepetidoESalvaNaIdentificacaoMostrada()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Dim tela = CType(Programa.Menu("mnuTrnOpc", 6), f77Selecao)
                   ' S4 is saved first, and the screen keeps showing it.
                   NovaIdentificacao(tela, "S4", "Primeira")
                   ' A saved new identification is changed afterwards, not inserted again.
                   tela.txDescr.Text = "Primeira mudada"
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Primeira mudada", Tabela("SELECT idtDescricao FROM TRN_IDENTIFICACAO WHERE idtCodIdent = 'S4'"))

                   ' S5 is given no description. Its save is refused with "Informe a questão", and
                   ' CANCELA abandons it.
                   Programa.Clica(tela, "INCLUI")
                   tela.txCdIdent.Text = "S5"
                   tela.txeDataIdent.Text = "01/02/2024"
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "SALVA")
                   Assert.Contains("Informe a questão", UI.Messages.Last())
                   Programa.Clica(tela, "CANCELA")
                   ' The code of an identification that exists: refused, and Cancela shows that one.
                   NovaIdentificacao(tela, "S4", "Repetida", recusada:=True)
                   Assert.Contains("Registro já cadastrado", UI.Messages.Last())
                   ' Neither S5 nor the repeated S4 is stored; only the first S4 exists.
                   Assert.Equal("S4", Tabela("SELECT idtCodIdent FROM TRN_IDENTIFICACAO WHERE idtCodIdent LIKE 'S%'"))
                   ' After the refused repeat, CANCELA brings back the stored S4 with its changed
                   ' description.
                   Programa.Clica(tela, "CANCELA")
                   Assert.Equal("Primeira mudada", tela.txDescr.Text)
                   ' The attribute is added to S4, the identification shown after the cancel, and
                   ' the check below confirms that.
                   UI.OnShown(Of f76SelecaoAtributoEdita)(Sub(f) Depois(f, Sub()
                                                                                  Escolhe("1")
                                                                                  f.cmdPlist.PerformClick()
                                                                                  f.txValor.Text = "SC1"
                                                                                  Programa.Clica(f, "SALVA")
                                                                              End Sub))
                   tela.cmdIncluiAtr.PerformClick()
                   Assert.Equal("S4|SC1", Tabela("SELECT idaCodIdent, idaValorAtributo FROM TRN_IDENT_ATR WHERE idaValorAtributo = 'SC1'"))
               End Sub)
    End Sub

    ' --- J21 Treinamentos por Cargo ---

    <Fact>
    Public Sub TreinamentosPorCargoIncluiExcluiEImprime()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   ' The cargo, skill and link rows of earlier runs are cleared before this test's
                   ' own rows are inserted.
                   For Each t In {"CES_CARGO WHERE CodCargo LIKE 'S%'", "HABILID WHERE cadCodDetAssunto LIKE 'S%'", "TRN_CARGO_CURSO WHERE tccCodCargo LIKE 'S%'", "TRN_CARGO_HABILIDADE WHERE tchCodCargo LIKE 'S%'"}
                       Banco.Executa("DELETE FROM " & t)
                   Next
                   Banco.Executa("INSERT INTO CES_CARGO VALUES ('SC1', '001', 'Cargo S1', 0), ('SC2', '001', 'Cargo S2', 0)")
                   ' SH1 has factor group SG and SH2 has none. This is the difference the
                   ' tchOrigem check below follows.
                   Banco.Executa("INSERT INTO HABILID (cadCodDetAssunto, cadDenominacao, cadCodGrupoFator) VALUES ('SH1', 'Habil S1', 'SG'), ('SH2', 'Habil S2', NULL)")
                   ' Item 8 of mnuTrnOpc opens Treinamentos por Cargo.
                   Dim tela = CType(Programa.Menu("mnuTrnOpc", 8), f76TreinPorCargo)
                   ' Cargo SC1 is picked by its list text, which joins code and name with " - ".
                   tela.lstCargos.ListIndex = Enumerable.Range(0, tela.lstCargos.ListCount).First(Function(i) tela.lstCargos.List(i) = "SC1 - Cargo S1")
                   UI.Pump()
                   Assert.Equal("Cargo S1", tela.lblCargo.Caption)
                   ' The courses are added on tab 1 and the skills on tab 0.
                   tela.SSTab1.Tab = 1
                   UI.Pump()
                   For Each c In {"S01", "S02"}
                       Escolhe(c)
                       tela.cmdInclui.PerformClick()
                   Next
                   tela.SSTab1.Tab = 0
                   UI.Pump()
                   For Each c In {"SH1", "SH2"}
                       Escolhe(c)
                       tela.cmdIncHabil.PerformClick()
                   Next
                   Assert.Equal({"SH1 - Habil S1", "SH2 - Habil S2"}, Enumerable.Range(0, tela.lstHabil.ListCount).Select(Function(i) tela.lstHabil.List(i)))
                   ' The stored origin is 1 for SH1, which has a factor group, and 0 for SH2,
                   ' which has none.
                   Assert.Equal("SH1|1;SH2|0", Tabela("SELECT tchCodHabilConhecimento, tchOrigem FROM TRN_CARGO_HABILIDADE WHERE tchCodCargo = 'SC1' ORDER BY 1"))

                   ' Index 1 is SH2 and index 0 is S01, each removed after a Yes to its
                   ' confirmation.
                   tela.lstHabil.ListIndex = 1
                   UI.AnswerMsgBox(DialogResult.Yes)
                   tela.cmdExcHabil.PerformClick()
                   tela.SSTab1.Tab = 1
                   UI.Pump()
                   tela.lstCursos.ListIndex = 0
                   UI.AnswerMsgBox(DialogResult.Yes)
                   tela.cmdExclui.PerformClick()
                   Assert.Equal("001|S02", Tabela("SELECT tccCodEmpCurso, tccCodCurso FROM TRN_CARGO_CURSO WHERE tccCodCargo = 'SC1'"))
                   Assert.Equal("SH1", Tabela("SELECT tchCodHabilConhecimento FROM TRN_CARGO_HABILIDADE WHERE tchCodCargo = 'SC1'"))
                   Assert.Equal({"S02 - Curso S2"}, Enumerable.Range(0, tela.lstCursos.ListCount).Select(Function(i) tela.lstCursos.List(i)))

                   ' IMPRIME opens the print options. Option 1 then makes the report's selection
                   ' formula filter on company 001, course company 001 or empty, and cargo SC1.
                   Programa.Clica(tela, "IMPRIME")
                   Dim imp = Programa.Telas.f76HabilCargoImp
                   imp.optOpc(1).Value = True
                   Programa.Clica(imp, "IMPRIME")
                   Dim rel = Programa.Relatorio("rtcrcg")
                   Assert.Contains("{TRN_CARGO_CURSO.tccCodEmpresa} = '001' AND {TRN_CARGO_CURSO.tccCodEmpCurso} IN ['001', ''] AND {TRN_CARGO_CURSO.tccCodCargo} = 'SC1'", rel)
                   Assert.Contains("NomEmpr= 'Empresa Exemplo'", rel)
               End Sub)
    End Sub

    ' --- J22 Importação Treinamentos, J23 Visualização e Efetivação ---

    <Fact>
    Public Sub ImportacaoLeOArquivoDeMovimentoEResumeAsRecusas()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   ' Import rows are cleared whole, so the checks see only this test's rows.
                   Banco.Executa("DELETE FROM TRN_IMPORT_PARTICIP")
                   ' Course(8) event(8) registration(10) situation(1) person type(2) company(3) branch(4);
                   ' the company is left blank: the current one is taken.
                   Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "sx_movimento.txt")
                   ' Record 1 reads registration 101, situation 1, giving 9101 with situation 1.
                   ' Record 2 reads 102, situation 0. Record 3 has registration 999, which matches
                   ' no one. Record 4 has a blank course.
                   IO.File.WriteAllLines(arquivo, {"S01     SE1     00000001011S1   0091", "S01     SE1     00000001020S1   0091", "S01     SE1     00000009991S1   0091", "        SE1     00000001031S1   0091"})
                   Dim tela = CType(Programa.Menu("mnuTrnOpcImp", 0), fTreinImportacao)
                   tela.chkMatricula.Value = 1
                   ' Without a file (the screen's start): the movements waiting in TRN_MOVIM_TREINAM
                   ' (situation 1), marked read.
                   Banco.Executa("DELETE FROM TRN_MOVIM_TREINAM WHERE mtrCodCurso LIKE 'S%'")
                   ' Registration 103 is S Caio, so the waiting movement becomes an import row for
                   ' 9103 with situation 1.
                   Banco.Executa("INSERT INTO TRN_MOVIM_TREINAM VALUES ('S01', '001', 'SE1', 91, 103, 1, 'S1')")
                   tela.cmdProcessa.PerformClick()
                   Assert.Equal("9103|1", Tabela("SELECT ippCodPessoa, ippSituacao FROM TRN_IMPORT_PARTICIP"))
                   Assert.Equal("9", Tabela("SELECT mtrSituacao FROM TRN_MOVIM_TREINAM WHERE mtrCodCurso = 'S01'"))

                   ' The file's handler is set up before cmdAbre, because the open dialog blocks
                   ' that click.
                   tela.chkModoImport.Value = 1
                   EscolheArquivo(arquivo)
                   tela.cmdAbre.PerformClick()
                   ' Unchecking clears the file, and Importa stays enabled.
                   tela.chkModoImport.Value = 0
                   Assert.True(tela.cmdProcessa.Enabled)
                   tela.chkModoImport.Value = 1
                   EscolheArquivo(arquivo)
                   tela.cmdAbre.PerformClick()
                   Assert.Equal(arquivo, tela.txArqMov.Text)
                   Assert.True(tela.cmdProcessa.Enabled)
                   ' The summary lists the log.
                   UI.OnShown(Of fResumo)(Sub(f) Depois(f, Sub() Programa.Clica(f, "SAI")))
                   tela.cmdProcessa.PerformClick()
                   ' Only the two valid records are imported. The earlier 9103 row is gone, so the
                   ' file run starts from an empty import table.
                   Assert.Equal("S01|SE1|9101|1;S01|SE1|9102|0", Tabela("SELECT ippCodCurso, ippCodEvento, ippCodPessoa, ippSituacao FROM TRN_IMPORT_PARTICIP ORDER BY ippCodPessoa"))
                   ' The log lives in the program's temp directory, named IMPERR plus the station
                   ' number in two digits.
                   Dim log = IO.File.ReadAllLines(CR77LibLogin.HSIS.DiretorioTemp & "IMPERR" & CR77LibLogin.HSIS.NroEstacao.ToString("00") & ".LOG")
                   ' Past the log's first three lines come the two refused records, each with its
                   ' position in the file.
                   Assert.Equal({"Matrícula Inexistente! (Reg. Nro.:3)", "Curso não preenchido! (Reg. Nro.:4)"}, log.Skip(3))
                   Assert.True(tela.cmdVisualiza.Enabled)
                   tela.cmdVisualiza.PerformClick()
                   Assert.True(Programa.Telas.fTreinVisualizaImportEdita.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub VisualizacaoEditaIncluiExcluiEGeraAListaDeParticipantes()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Banco.Executa("DELETE FROM TRN_IMPORT_PARTICIP")
                   ' Two rows are waiting: 9101 with situation 1 and 9102 with situation 0.
                   Banco.Executa("INSERT INTO TRN_IMPORT_PARTICIP VALUES ('001', 'S01', 'SE1', 9101, 1), ('001', 'S01', 'SE1', 9102, 0)")
                   ' 9101 is already a participant of SE1, so the grid marks that row
                   ' "Participante já incluído".
                   Banco.Executa("INSERT INTO TRN_EVENTO_PARTICIP (evpCodEmpresa, evpCodCurso, evpCodEvento, evpCodPessoa, evpSituacao) VALUES ('001', 'S01', 'SE1', 9101, 1)")
                   Dim tela = CType(Programa.Menu("mnuTrnOpcImp", 1), fTreinVisualizaImport)
                   ' Row 1 shows course, event, company, registration, name, situation and note in
                   ' columns 0 to 6.
                   Assert.Equal("S01|SE1|001|101|S Ana|1-Concluído|Participante já incluído", String.Join("|", Enumerable.Range(0, 7).Select(Function(c) Celula(tela.grVizImp, 1, c))))

                   ' The editor opens on the row clicked, row 2 for 9102. Situation index 2 is
                   ' "2-Abandonado".
                   UI.OnShown(Of fTreinVisualizaImportEdita)(Sub(f) Depois(f, Sub()
                                                                                   Assert.Equal("102|0-Em Andamento", f.txMatr.Text & "|" & f.cbSituacao.Text)
                                                                                   f.cbSituacao.ListIndex = 2
                                                                                   Programa.Clica(f, "SALVA")
                                                                                   Programa.Clica(f, "SAI")
                                                                               End Sub))
                   Clique(tela.grVizImp, 2, 0)
                   Programa.Clica(tela, "EDITA")
                   Assert.Equal("2-Abandonado", Celula(tela.grVizImp, 2, 5))

                   ' A new row is built by picking course, event, company, person type and
                   ' registration 103. The name label confirms S Caio before saving.
                   UI.OnShown(Of fTreinVisualizaImportEdita)(Sub(f) Depois(f, Sub()
                                                                                   Escolhe("S01")
                                                                                   f.cmdPlst(0).PerformClick()
                                                                                   Escolhe("SE1")
                                                                                   f.cmdPlst(1).PerformClick()
                                                                                   f.cbEmpresa.ListIndex = Enumerable.Range(0, f.cbEmpresa.ListCount).First(Function(i) f.cbEmpresa.List(i).StartsWith("001"))
                                                                                   f.cbTpPess.ListIndex = Enumerable.Range(0, f.cbTpPess.ListCount).First(Function(i) f.cbTpPess.List(i).StartsWith("S1"))
                                                                                   Escolhe("103")
                                                                                   f.cmdPlst(2).PerformClick()
                                                                                   Assert.Equal("S Caio", f.lblNomeCol.Caption)
                                                                                   Programa.Clica(f, "SALVA")
                                                                                   Programa.Clica(f, "SAI")
                                                                               End Sub))
                   Programa.Clica(tela, "INCLUI")
                   ' The edit changed 9102 to situation 2, and the new 9103 row came in with
                   ' situation 0.
                   Assert.Equal("9101|1;9102|2;9103|0", Tabela("SELECT ippCodPessoa, ippSituacao FROM TRN_IMPORT_PARTICIP ORDER BY 1"))

                   ' Only the record chosen goes.
                   Clique(tela.grVizImp, 2, 0)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal("9101;9103", Tabela("SELECT ippCodPessoa FROM TRN_IMPORT_PARTICIP ORDER BY 1"))

                   UI.AnswerMsgBox(DialogResult.Yes)
                   tela.cmdEfetiva.PerformClick()
                   ' Efetiva adds 9103 with situation 0. 9101 stays with situation 1, as it
                   ' already was.
                   Assert.Equal("9101|1;9103|0", Tabela("SELECT evpCodPessoa, evpSituacao FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso = 'S01' ORDER BY 1"))
                   ' The added participant's import date is stamped with the current date.
                   Assert.Equal(Today, CDate(Banco.Valor("SELECT evpDataImport FROM TRN_EVENTO_PARTICIP WHERE evpCodPessoa = 9103")))
               End Sub)
    End Sub

    ' --- J24 Solicitação de Treinamentos ---

    <Fact>
    Public Sub SolicitacoesListadasMudamDeSituacao()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   ' Requests 9101 and 9102 come from 9101 and 9102. The selected people are kept
                   ' as a comma-separated list of person codes.
                   Banco.Executa("DELETE FROM TRN_SOLIC_TREIN WHERE NroSolicitacao BETWEEN 9101 AND 9109")
                   Banco.Executa("INSERT INTO TRN_SOLIC_TREIN (CodEmpresa, NroSolicitacao, NomeTreinamento, CodSolicitante, CodPessoasSel1, Status, DataEnvio, ValorTreinamento)" &
                                 " VALUES ('001', 9101, 'Excel S', 9101, '9102,9103', 0, '01/02/2024', 1500.5), ('001', 9102, 'Word S', 9102, '9101', 0, '02/02/2024', NULL)")
                   ' Item 11 must be available on MDITrein before it is opened.
                   Assert.True(Programa.Telas.MDITrein.mnuTrnOpc(11).Available)
                   Dim tela = CType(Programa.Menu("mnuTrnOpc", 11), f77SolicTreinamento)
                   ' The grid's header is row 0, so the search starts at row 1 and matches the
                   ' request number in column 0.
                   Dim linha = Enumerable.Range(1, tela.grTreinamentos.Rows - 1).First(Function(r) Celula(tela.grTreinamentos, r, 0) = "9101")
                   ' Status 0 is shown as "Aberta".
                   Assert.Equal("Excel S|9101|Aberta", String.Join("|", Enumerable.Range(1, 3).Select(Function(c) Celula(tela.grTreinamentos, linha, c))))
                   Clique(tela.grTreinamentos, linha, 0)
                   Programa.Clica(tela, "EDITA")
                   Assert.Equal("101 - S Ana", tela.txRequisitante.Text)
                   ' The value 1500.5 is shown with a comma as the decimal separator, so this
                   ' check expects a culture that uses one.
                   Assert.Equal("1500,5", tela.txValTrein.Text)
                   ' The codes 9102 and 9103 are shown as registration and name: "102 - S Bia" and
                   ' "103 - S Caio".
                   Assert.Equal({"102 - S Bia", "103 - S Caio"}, Enumerable.Range(0, tela.lstColaboradores.ListCount).Select(Function(i) tela.lstColaboradores.List(i)))
                   ' Status index 1 is saved as 1, which the list later shows as "Realizada".
                   tela.cbStatus.ListIndex = 1
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("9101|1;9102|0", Tabela("SELECT NroSolicitacao, Status FROM TRN_SOLIC_TREIN WHERE NroSolicitacao BETWEEN 9101 AND 9109 ORDER BY 1"))
                   ' The list shows the open ones; Todas shows the one done too.
                   Assert.False(Enumerable.Range(1, tela.grTreinamentos.Rows - 1).Any(Function(r) Celula(tela.grTreinamentos, r, 0) = "9101"))
                   ' Index 3 of the status filter shows all requests, the done one included.
                   tela.cbSelStatus.ListIndex = 3
                   Assert.Contains("9101|Excel S|9101|Realizada", Enumerable.Range(1, tela.grTreinamentos.Rows - 1).Select(Function(r) String.Join("|", Enumerable.Range(0, 4).Select(Function(c) Celula(tela.grTreinamentos, r, c)))))
               End Sub)
    End Sub
End Class
