Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Avaliação › Avaliação de Desempenho and Avaliação de Reação (types, groups, questions, forms,
''' individual answers, tabulation), driven from MDITrein's menus and toolbar. Test rows start with R.
''' </summary>
Public Class AvaliacaoReacaoTests
    ''' <summary>Clicks a tree node with the mouse, as a user does.</summary>
    Private Shared Sub ClicaNo(ByVal arvore As VBLibrary.VB6TreeView, ByVal chave As String)
        ' The key looks up the node directly, so a key the tree lacks fails here rather than
        ' clicking the wrong node. EnsureVisible comes first because a node that is collapsed or
        ' scrolled out of view may not report usable Bounds.
        Dim no As TreeNode = arvore.Nodes(chave)
        no.EnsureVisible()
        Dim b = no.Bounds
        ' OnNodeMouseClick is protected on TreeView, so it is reached through reflection and
        ' invoked on this instance. The point is 3 pixels in from the node's left edge and halfway
        ' down, which places it on the node's text, as a real left click would.
        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(arvore,
            {New TreeNodeMouseClickEventArgs(no, MouseButtons.Left, 1, b.X + 3, b.Y + b.Height \ 2)})
        ' Pumping lets the handlers the click started finish before the caller reads the screen or
        ' the database.
        UI.Pump()
    End Sub

    ''' <summary>Clicks a grid's current cell (Row and Col set by the caller).</summary>
    Private Shared Sub ClicaGrade(ByVal grade As VBLibrary.VB6MSFlexGrid, ByVal linha As Integer)
        ' The column is always set to 1, so only the row varies. Tests find rows by searching from
        ' row 1, and pass that row or the one next to it.
        grade.Row = linha : grade.Col = 1
        ' OnClick is protected on Control, so reflection raises the grid's Click event the same
        ' way a mouse click on the current cell would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grade, {EventArgs.Empty})
        UI.Pump()
    End Sub

    ''' <summary>
    ''' The caller passes a table name and a WHERE clause, and any values fill its ? marks in order.
    ''' For example, Conta("TRN_EVENTO WHERE eveCodCurso = ?", "RC1") counts the events of course
    ''' RC1.
    ''' </summary>
    Private Shared Function Conta(ByVal sql As String, ByVal ParamArray valores() As Object) As Integer
        Return CInt(Banco.Valor("SELECT COUNT(*) FROM " & sql, valores))
    End Function

    ''' <summary>Course RC1 with event RE1 (not yet linked to a form) and form RFI: question 9301
    ''' scored in two columns (RUIM, BOM) and 9302 answered in text.</summary>
    Private Shared Sub DadosDaFicha()
        ' Rows are removed before the rows they point to: answers and comments before the event,
        ' event dates before the event, the course last, form lines before the form header,
        ' questions before their group, and column titles before their types. Keeping this order
        ' lets the fixture be rebuilt on every run.
        For Each t In {"TRN_AVALREACAO_INDIV WHERE ariCodCurso = 'RC1'", "TRN_AVALREACAO_COMENTARIO WHERE arcCodCurso = 'RC1'",
                       "TRN_EVENTO_DATA WHERE edtCodCurso = 'RC1'", "TRN_EVENTO WHERE eveCodCurso = 'RC1'", "TRN_CURSO WHERE crsCodCurso = 'RC1'",
                       "TRN_AVALREACAO_FICHADET WHERE fadCodFicha = 'RFI'", "TRN_AVALREACAO_FICHAHDR WHERE fahCodFicha = 'RFI'",
                       "TRN_AVALREACAO_QUESTAO WHERE qarCodGrupo = 'RIG'", "TRN_QUESTAO_GRUPO WHERE qgrCodGrupo = 'RIG'",
                       "TRN_TPQUESTAO_TITCOL WHERE titTipoQuestao IN (903, 904)", "TRN_AVALREACAO_TPQUESTAO WHERE atqTipoQuestao IN (903, 904)"}
            ' Each entry is already a table name plus a filter, so only the DELETE prefix is added
            ' here.
            Banco.Executa("DELETE FROM " & t)
        Next
        ' Type 903 has atqTipoResposta 0 and two columns, so it is scored. Type 904 has
        ' atqTipoResposta 1 and one column, so it is answered in text. The individual screen shows
        ' the two as N/R and <texto>.
        Banco.Executa("INSERT INTO TRN_AVALREACAO_TPQUESTAO (atqTipoQuestao, atqDenominacao, atqTipoResposta, atqNroColunas) VALUES (903, 'RTipo Escala', 0, 2), (904, 'RTipo Texto', 1, 1)")
        ' The order numbers fix which column an answer stores. Column 1 is RUIM and column 2 is
        ' BOM, so an ariColunaResposta of 2 reads back as BOM.
        Banco.Executa("INSERT INTO TRN_TPQUESTAO_TITCOL (titTipoQuestao, titNroOrdem, titTituloColuna) VALUES (903, 1, 'RUIM'), (903, 2, 'BOM')")
        Banco.Executa("INSERT INTO TRN_QUESTAO_GRUPO (qgrCodGrupo, qgrDenominacao) VALUES ('RIG', 'RGrupo Indiv')")
        ' qarTexto1 holds text that runs past 250 characters. Both questions fit, so it is set to
        ' empty.
        Banco.Executa("INSERT INTO TRN_AVALREACAO_QUESTAO (qarCodQuestao, qarTipoQuestao, qarTexto, qarCodGrupo, qarTexto1) VALUES (9301, 903, 'Conteúdo', 'RIG', ''), (9302, 904, 'Sugestões', 'RIG', '')")
        Banco.Executa("INSERT INTO TRN_AVALREACAO_FICHAHDR (fahCodFicha, fahDenominacao) VALUES ('RFI', 'RFicha Indiv')")
        ' The order numbers place 9301 in grid row 1 and 9302 in grid row 2 on the tabulation
        ' screens.
        Banco.Executa("INSERT INTO TRN_AVALREACAO_FICHADET (fadCodFicha, fadCodQuestao, fadOrdemQuestao) VALUES ('RFI', 9301, 1), ('RFI', 9302, 2)")
        Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso, crsHabilitado) VALUES ('001', 'RC1', 'RCurso Um', 0)")
        ' The event starts on 2020-05-04. That date falls inside the May period the tabulation
        ' test uses and outside its June period. eveCodFicha is left unset here.
        Banco.Executa("INSERT INTO TRN_EVENTO (eveCodEmpresa, eveCodCurso, eveCodEvento, eveTituloEvento, eveSituacao, eveDataInicio) VALUES ('001', 'RC1', 'RE1', 'REvento Um', 1, '2020-05-04')")
        Banco.Executa("INSERT INTO TRN_EVENTO_DATA (edtCodEmpresa, edtCodCurso, edtCodEvento, edtData) VALUES ('001', 'RC1', 'RE1', '2020-05-04')")
    End Sub

    <Fact>
    Public Sub AvaliacaoDeDesempenhoIncluiAlteraExcluiEImprime()
        UI.Run(Sub()
                   Programa.Principal()
                   ' The test first clears its own rows and then reseeds them. FILIAL is emptied
                   ' entirely, so branch 71 is the only branch seeded by this test.
                   Banco.Executa("DELETE FROM TRN_AVAL_DESEMP WHERE avdCodPessoa IN (99101, 99102)")
                   Banco.Executa("DELETE FROM MATRICULA_EXTERNA WHERE mteCodAgrupMatr = 'RAG'")
                   Banco.Executa("DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa = 'RTP'")
                   Banco.Executa("DELETE FROM TRN_CONCEITO WHERE conCodConceito IN ('RC1', 'RC2')")
                   Banco.Executa("DELETE FROM FILIAL")
                   Banco.Executa("DELETE FROM LOTACAO WHERE lotCodLotacao = 'RL1'")
                   Banco.Executa("INSERT INTO FILIAL (filCodEmpresa, filHabilitado, filNomeFilial, filNroFilial) VALUES ('001', 0, 'RFilial', 71)")
                   Banco.Executa("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', 'RL1', 'RLotação', 0)")
                   Banco.Executa("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppCodAgrupMatr) VALUES ('RTP', 'RTreinando', 'RAG')")
                   ' Both people belong to grouping RAG through type RTP, both are in branch 71,
                   ' and both have mteCandidato 0. Their external registration numbers, 1 and 2,
                   ' appear in the tree text.
                   Banco.Executa("INSERT INTO MATRICULA_EXTERNA (mteCandidato, mteCodAgrupMatr, mteCodEmpresa, mteCodPessoa, mteNomeExtenso, mteNroFilial, mteNroMatrExterno, mteUltSituacao) " &
                                 "VALUES (0, 'RAG', '001', 99101, 'R Pessoa Um', 71, 1, '1'), (0, 'RAG', '001', 99102, 'R Pessoa Dois', 71, 2, '1')")
                   ' The two grade concepts carry the note ranges 9-10 and 7-8. Picking RC1 should
                   ' fill the label with ROtimo.
                   Banco.Executa("INSERT INTO TRN_CONCEITO (conCodConceito, conCategoria, conDenominacao, conIntervaloNotas) VALUES ('RC1', 0, 'ROtimo', '9-10'), ('RC2', 0, 'RBom', '7-8')")
                   ' Index 0 of the mnuAvlOpc menu array must open fAvalDesemp. CType fails if the
                   ' menu returns any other form.
                   Dim tela = CType(Programa.Menu("mnuAvlOpc", 0), fAvalDesemp)
                   ' Val reads the leading number of each list entry, so an entry that starts with
                   ' 71 is chosen. First throws if no entry matches.
                   tela.cbFilial.ListIndex = Enumerable.Range(0, tela.cbFilial.ListCount).First(Function(i) Val(tela.cbFilial.List(i)) = 71)
                   ' Person type entries begin with their code and a dash. The prefix "RTP-"
                   ' therefore picks the type seeded above.
                   tela.cbTpPess.ListIndex = Enumerable.Range(0, tela.cbTpPess.ListCount).First(Function(i) tela.cbTpPess.List(i).StartsWith("RTP-"))
                   UI.Pump()
                   ' Person nodes are keyed as F plus the person code. Their text is the
                   ' registration number, a dash and the name.
                   Assert.Equal("2 - R Pessoa Dois", tela.TWAval.Nodes("F99102").Text)

                   ClicaNo(tela.TWAval, "F99101")
                   Programa.Clica(tela, "INCLUI")
                   ' Dates are typed day first. 05/03/2010 is later read back as 2010-03-05.
                   tela.txeDataAval.Text = "05/03/2010"
                   Escolhe("RC1") : tela.cmdPlist.PerformClick()
                   Assert.Equal("ROtimo", tela.lblConceito.Caption)
                   tela.txObserv.Text = "Primeira"
                   Programa.Clica(tela, "SALVA")
                   ' Without a date the screen refuses and nothing is saved.
                   ClicaNo(tela.TWAval, "F99102")
                   Programa.Clica(tela, "INCLUI")
                   ' The reply is arranged before the SALVA click that shows the box. The same
                   ' pattern is used for every message box in this class.
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Crítica | Data inválida.", UI.Messages.Last())
                   ' Only the first evaluation exists, which shows that the refused save wrote
                   ' nothing.
                   Assert.Equal(1, Conta("TRN_AVAL_DESEMP WHERE avdCodPessoa IN (99101, 99102)"))
                   tela.txeDataAval.Text = "10/04/2011"
                   Escolhe("RC2") : tela.cmdPlist.PerformClick()
                   Programa.Clica(tela, "SALVA")
                   ' 10/04/2011 is stored as 2011-04-10. This confirms day/month order, and the
                   ' concept picked second, RC2, is the one saved.
                   Assert.Equal("RC2", Banco.Valor("SELECT avdCodConceito FROM TRN_AVAL_DESEMP WHERE avdCodPessoa = 99102 AND avdDataAvaliacao = '2011-04-10'"))

                   ' Evaluation nodes are keyed as F, then the person code, then the date as
                   ' shown. For example, F99101 followed by 05/03/2010.
                   ClicaNo(tela.TWAval, "F9910105/03/2010")
                   ' Clicking an evaluation node loads the stored concept and remarks into the
                   ' fields. A later SALVA then updates that record instead of inserting a new
                   ' one.
                   Assert.Equal("RC1", tela.txCdConceito.Text)
                   Assert.Equal("Primeira", tela.txObserv.Text)
                   tela.txObserv.Text = "Mudada"
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Mudada", Banco.Valor("SELECT avdObservacao FROM TRN_AVAL_DESEMP WHERE avdCodPessoa = 99101 AND avdDataAvaliacao = '2010-03-05'"))

                   ClicaNo(tela.TWAval, "F9910210/04/2011")
                   ' Yes confirms the delete. The node count after it pins the tree to the shape
                   ' the screen rebuilds.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal(0, Conta("TRN_AVAL_DESEMP WHERE avdCodPessoa = 99102"))
                   Assert.Equal(4, tela.TWAval.Nodes.Count)

                   Programa.Clica(tela, "IMPRIME")
                   ' Single requires exactly one print screen to be open after IMPRIME.
                   Dim imp = Application.OpenForms.OfType(Of f76AvalDesempImp)().Single()
                   imp.cbTpPess.ListIndex = Enumerable.Range(0, imp.cbTpPess.ListCount).First(Function(i) imp.cbTpPess.List(i).StartsWith("RTP-"))
                   imp.cbFilial.ListIndex = Enumerable.Range(0, imp.cbFilial.ListCount).First(Function(i) Val(imp.cbFilial.List(i)) = 71)
                   ' Option 2 is the choice that carries a lotação code into the filter. The
                   ' lotação is then picked with the cmdPLst button.
                   imp.optOpc(2).Value = True
                   Escolhe("RL1") : imp.cmdPLst.PerformClick()
                   Programa.Clica(imp, "IMPRIME")
                   ' The report text is searched for pieces of its selection formula and
                   ' parameters. Type, branch and lotação each become a clause joined with "and".
                   Dim rel = Programa.Relatorio("rtavld")
                   Assert.Contains("{MATRICULA_EXTERNA.mteCodAgrupMatr} = 'RAG' and {MATRICULA_EXTERNA.mteCandidato} = 0", rel)
                   Assert.Contains("{MATRICULA_EXTERNA.mteNroFilial} = 71 and {PESSOA_FUNC.pfuCodLotacao} = 'RL1'", rel)
                   Assert.Contains("NomEmpr= 'Empresa Exemplo'", rel)
               End Sub)
    End Sub

    <Fact>
    Public Sub TiposDeQuestaoComTitulosDeColuna()
        UI.Run(Sub()
                   Programa.Principal()
                   Banco.Executa("DELETE FROM TRN_AVALREACAO_QUESTAO WHERE qarCodGrupo = 'RTG'")
                   ' Type codes are assigned by the screen, so earlier test types are found by
                   ' their "RTipo" name prefix. Their column titles are deleted before the types
                   ' themselves.
                   Banco.Executa("DELETE FROM TRN_TPQUESTAO_TITCOL WHERE titTipoQuestao IN (SELECT atqTipoQuestao FROM TRN_AVALREACAO_TPQUESTAO WHERE atqDenominacao LIKE 'RTipo %')")
                   Banco.Executa("DELETE FROM TRN_AVALREACAO_TPQUESTAO WHERE atqDenominacao LIKE 'RTipo %'")
                   ' Index 0 of the mnuAvlReacOpc menu opens the question type screen.
                   Dim tela = CType(Programa.Menu("mnuAvlReacOpc", 0), fARTpQuestao)
                   Programa.Clica(tela, "INCLUI")
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Crítica | Informe a denominação.", UI.Messages.Last())
                   tela.txDenom.Text = "RTipo Escala"
                   Programa.Clica(tela, "SALVA")
                   ' No response option was set before saving, and the row is found with
                   ' atqTipoResposta 0. The new code is read back here because the screen chose
                   ' it.
                   Dim tipo = CInt(Banco.Valor("SELECT atqTipoQuestao FROM TRN_AVALREACAO_TPQUESTAO WHERE atqDenominacao = 'RTipo Escala' AND atqTipoResposta = 0"))

                   ClicaNo(tela.TWTipos, "F" & tipo)
                   ' Titles are stored in upper case and numbered in the order they are saved.
                   ' "n/r" is refused as N/R, which the tabulation uses for unanswered questions.
                   ' That leaves 1 RUIM and 2 BOM.
                   For Each titulo In {"Ruim", "Bom", "n/r"}
                       tela.cmdIncTit.PerformClick()
                       tela.txTitulo.Text = titulo
                       If titulo = "n/r" Then UI.AnswerMsgBox(DialogResult.OK)
                       tela.cmdSalvaTit.PerformClick()
                   Next
                   Assert.Equal("Inclusão de Título | O título N/R é reservado.", UI.Messages.Last())
                   Assert.Equal("1 RUIM|2 BOM", String.Join("|", Banco.Linhas("SELECT titNroOrdem, titTituloColuna FROM TRN_TPQUESTAO_TITCOL WHERE titTipoQuestao = ? ORDER BY 1", tipo).Select(Function(r) r(0) & " " & r(1))))
                   ' The column count follows the number of titles. Two saved titles give
                   ' atqNroColunas 2.
                   Assert.Equal(2, CInt(Banco.Valor("SELECT atqNroColunas FROM TRN_AVALREACAO_TPQUESTAO WHERE atqTipoQuestao = ?", tipo)))
                   ' Removing list entry 0 (RUIM) leaves only BOM. After the next SALVA the column
                   ' count drops to 1, and the new name is saved with it.
                   tela.List1.ListIndex = 0
                   tela.cmdExcTit.PerformClick()
                   Assert.Equal("BOM", Banco.Valor("SELECT GROUP_CONCAT(titTituloColuna) FROM TRN_TPQUESTAO_TITCOL WHERE titTipoQuestao = ?", tipo))
                   tela.txDenom.Text = "RTipo Escala Nova"
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("RTipo Escala Nova|1", String.Join("|", Banco.Linhas("SELECT atqDenominacao, atqNroColunas FROM TRN_AVALREACAO_TPQUESTAO WHERE atqTipoQuestao = ?", tipo).Single()))

                   Programa.Clica(tela, "INCLUI")
                   tela.txDenom.Text = "RTipo Texto"
                   ' Option 1 selects a text answer, so this type is stored with atqTipoResposta
                   ' 1.
                   tela.optResp(1).Value = True
                   Programa.Clica(tela, "SALVA")
                   Dim texto = CInt(Banco.Valor("SELECT atqTipoQuestao FROM TRN_AVALREACAO_TPQUESTAO WHERE atqDenominacao = 'RTipo Texto' AND atqTipoResposta = 1"))
                   ClicaNo(tela.TWTipos, "F" & texto)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal(0, Conta("TRN_AVALREACAO_TPQUESTAO WHERE atqTipoQuestao = ?", texto))

                   ' A type that a question uses stays.
                   Banco.Executa("INSERT INTO TRN_AVALREACAO_QUESTAO (qarCodQuestao, qarTipoQuestao, qarTexto, qarCodGrupo) VALUES (9901, ?, 'RQuestão', 'RTG')", tipo)
                   ' Question 9901 now refers to the scale type. The screen answers the delete
                   ' with a refusal rather than a confirmation, so OK is the reply.
                   ClicaNo(tela.TWTipos, "F" & tipo)
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.StartsWith("Exclusão | Exclusão não permitida", UI.Messages.Last())
                   Assert.Equal(1, Conta("TRN_AVALREACAO_TPQUESTAO WHERE atqTipoQuestao = ?", tipo))
               End Sub)
    End Sub

    <Fact>
    Public Sub GruposDeQuestoes()
        UI.Run(Sub()
                   Programa.Principal()
                   Banco.Executa("DELETE FROM TRN_QUESTAO_GRUPO WHERE qgrCodGrupo LIKE 'RG%'")
                   Dim tela = CType(Programa.Menu("mnuAvlReacOpc", 1), fARGrpQuestao)
                   ' Each entry is a code, a name and the expected message. An empty message means
                   ' the save succeeds without a box. CANCELA after every round returns the screen
                   ' to its idle state before the next INCLUI.
                   For Each par In {({"RG1", "RGrupo Um", ""}), ({"RG2", "RGrupo Dois", ""}),
                                    ({"RG1", "RGrupo Repetido", "Salva | Registro já cadastrado."}), ({"", "RGrupo sem código", "Crítica | Conteúdo inválido ou não informado."})}
                       Programa.Clica(tela, "INCLUI")
                       tela.txCodGrupo.Text = par(0)
                       tela.txDenom.Text = par(1)
                       If par(2) <> "" Then UI.AnswerMsgBox(DialogResult.OK)
                       Programa.Clica(tela, "SALVA")
                       If par(2) <> "" Then Assert.Equal(par(2), UI.Messages.Last())
                       Programa.Clica(tela, "CANCELA")
                   Next
                   ' Only the two valid groups were stored. The repeated RG1 did not overwrite the
                   ' first name, and the entry with no code was not saved.
                   Assert.Equal("RG1 RGrupo Um|RG2 RGrupo Dois", String.Join("|", Banco.Linhas("SELECT qgrCodGrupo, qgrDenominacao FROM TRN_QUESTAO_GRUPO WHERE qgrCodGrupo LIKE 'RG%' ORDER BY 1").Select(Function(r) r(0) & " " & r(1))))
                   ' Row 0 is skipped, and column 0 holds the group code.
                   Dim linha = Enumerable.Range(1, tela.grGrupo.Rows - 1).First(Function(r) Celula(tela.grGrupo, r, 0) = "RG1")
                   ClicaGrade(tela.grGrupo, linha)
                   Assert.Equal("RG1", tela.txCodGrupo.Text)
                   tela.txDenom.Text = "RGrupo Um Novo"
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("RGrupo Um Novo", Banco.Valor("SELECT qgrDenominacao FROM TRN_QUESTAO_GRUPO WHERE qgrCodGrupo = 'RG1'"))
                   ' The edit is shown in the grid row in place, with the name in column 1.
                   Assert.Equal("RGrupo Um Novo", Celula(tela.grGrupo, linha, 1))
                   ' The row after RG1 is taken to hold RG2, and the count below confirms that RG2
                   ' was the one deleted.
                   ClicaGrade(tela.grGrupo, linha + 1)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal(0, Conta("TRN_QUESTAO_GRUPO WHERE qgrCodGrupo = 'RG2'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CadastroDeQuestoesPeloBotaoQuestao()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Banco.Executa("DELETE FROM TRN_AVALREACAO_QUESTAO WHERE qarCodGrupo = 'RQ1'")
                   Banco.Executa("DELETE FROM TRN_QUESTAO_GRUPO WHERE qgrCodGrupo = 'RQ1'")
                   Banco.Executa("DELETE FROM TRN_AVALREACAO_TPQUESTAO WHERE atqTipoQuestao = 901")
                   Banco.Executa("INSERT INTO TRN_AVALREACAO_TPQUESTAO (atqTipoQuestao, atqDenominacao, atqTipoResposta, atqNroColunas) VALUES (901, 'RTipo Escala', 0, 2)")
                   Banco.Executa("INSERT INTO TRN_QUESTAO_GRUPO (qgrCodGrupo, qgrDenominacao) VALUES ('RQ1', 'RGrupo Um')")
                   ' Toolbar button 17 opens the question screen as the active MDI child.
                   mdi.Toolbar_Button17.PerformClick()
                   UI.Pump()
                   Dim tela = CType(mdi.ActiveMdiChild, f76ARQuestoes)
                   Dim numeros As New List(Of String)
                   ' The three texts are a normal question, one of 253 characters (250 x's plus
                   ' "fim"), and an empty text that must be refused. The number proposed by INCLUI
                   ' is recorded for each round.
                   For Each texto In {"Zeta: o instrutor dominava o assunto?", New String("x"c, 250) & "fim", ""}
                       Programa.Clica(tela, "INCLUI")
                       numeros.Add(tela.txNroQuestao.Text)
                       ' Picker 0 sets the question type and picker 1 sets the group.
                       Escolhe("901") : tela.cmdPlist(0).PerformClick()
                       tela.txTextoQuestao.Text = texto
                       Escolhe("RQ1") : tela.cmdPlist(1).PerformClick()
                       Assert.Equal("RGrupo Um", tela.lblGrupo.Caption)
                       If texto = "" Then UI.AnswerMsgBox(DialogResult.OK)
                       Programa.Clica(tela, "SALVA")
                   Next
                   Assert.Equal("Crítica | Informe a questão.", UI.Messages.Last())
                   ' A text beyond 250 characters goes on in the second column.
                   Assert.Equal("901 RQ1 fim", String.Join(" ", Banco.Linhas("SELECT qarTipoQuestao, qarCodGrupo, qarTexto1 FROM TRN_AVALREACAO_QUESTAO WHERE qarCodQuestao = ?", numeros(1)).Single()))
                   Assert.Equal(2, Conta("TRN_AVALREACAO_QUESTAO WHERE qarCodGrupo = 'RQ1'"))
                   Dim linha = Enumerable.Range(1, tela.grQuest.Rows - 1).First(Function(r) Celula(tela.grQuest, r, 0) = numeros(0))
                   ' The row just above the first question's row shows the group name in column 3.
                   Assert.Equal("RGrupo Um", Celula(tela.grQuest, linha - 1, 3))
                   ClicaGrade(tela.grQuest, linha)
                   tela.txTextoQuestao.Text = "Alfa: o instrutor dominava o assunto?"
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Alfa: o instrutor dominava o assunto?", Banco.Valor("SELECT qarTexto FROM TRN_AVALREACAO_QUESTAO WHERE qarCodQuestao = ?", numeros(0)))
                   ' The row below the first question holds the second one, which is the question
                   ' deleted here.
                   ClicaGrade(tela.grQuest, linha + 1)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal(0, Conta("TRN_AVALREACAO_QUESTAO WHERE qarCodQuestao = ?", numeros(1)))
               End Sub)
    End Sub

    <Fact>
    Public Sub MontagemDaFichaPeloBotaoFichaAval()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   ' In LIKE, the underscore matches exactly one character. The filter therefore
                   ' catches RF1, RF2 and any other three-character form code that starts with RF.
                   Banco.Executa("DELETE FROM TRN_AVALREACAO_FICHADET WHERE fadCodFicha LIKE 'RF_'")
                   Banco.Executa("DELETE FROM TRN_AVALREACAO_FICHAHDR WHERE fahCodFicha LIKE 'RF_'")
                   Banco.Executa("DELETE FROM TRN_AVALREACAO_QUESTAO WHERE qarCodGrupo = 'RFG'")
                   Banco.Executa("DELETE FROM TRN_QUESTAO_GRUPO WHERE qgrCodGrupo = 'RFG'")
                   Banco.Executa("DELETE FROM TRN_AVALREACAO_TPQUESTAO WHERE atqTipoQuestao = 902")
                   Banco.Executa("INSERT INTO TRN_AVALREACAO_TPQUESTAO (atqTipoQuestao, atqDenominacao, atqTipoResposta, atqNroColunas) VALUES (902, 'RTipo Escala', 0, 2)")
                   Banco.Executa("INSERT INTO TRN_QUESTAO_GRUPO (qgrCodGrupo, qgrDenominacao) VALUES ('RFG', 'RGrupo Ficha')")
                   Banco.Executa("INSERT INTO TRN_AVALREACAO_QUESTAO (qarCodQuestao, qarTipoQuestao, qarTexto, qarCodGrupo, qarTexto1) VALUES (9201, 902, 'Conteúdo', 'RFG', ''), (9202, 902, 'Instrutor', 'RFG', '')")
                   mdi.Toolbar_Button18.PerformClick()
                   UI.Pump()
                   Dim tela = CType(mdi.ActiveMdiChild, fARFichaHeader)
                   ' On this screen a duplicate code is reported under "Crítica", while the group
                   ' screen reports it under "Salva".
                   For Each par In {({"RF1", "RFicha Um", ""}), ({"RF2", "RFicha Dois", ""}),
                                    ({"RF1", "RFicha Repetida", "Crítica | Registro já cadastrado."}), ({"", "RFicha sem código", "Crítica | Informe o código."})}
                       Programa.Clica(tela, "INCLUI")
                       tela.txCodFicha.Text = par(0)
                       tela.txDenom.Text = par(1)
                       If par(2) <> "" Then UI.AnswerMsgBox(DialogResult.OK)
                       Programa.Clica(tela, "SALVA")
                       If par(2) <> "" Then Assert.Equal(par(2), UI.Messages.Last())
                       Programa.Clica(tela, "CANCELA")
                   Next
                   Assert.Equal(2, Conta("TRN_AVALREACAO_FICHAHDR WHERE fahCodFicha LIKE 'RF_'"))

                   ' An insert left unsaved gives way to the form clicked in the tree.
                   Programa.Clica(tela, "INCLUI")
                   ' Clicking a form in the tree while an insert is pending loads RF1 instead, so
                   ' the later edit of the name changes RF1.
                   ClicaNo(tela.TWFicha, "FRF1")
                   Dim arvore As String = Nothing
                   ' The handler is set up before cmdQuestoes is clicked and runs while the detail
                   ' screen is shown. Its results are read only after that click returns.
                   UI.OnShown(Of fARFichaDetalhe)(Sub(d)
                                                 For Each q In {"9201", "9202"}
                                                     Programa.Clica(d, "INCLUI")
                                                     Escolhe(q, 1) : d.cmdPlist.PerformClick()
                                                     Programa.Clica(d, "SALVA")
                                                 Next
                                                 ' Question nodes are keyed as Q, the question code,
                                                 ' an underscore and 1. An order of 0 is refused and
                                                 ' 2 is accepted.
                                                 ClicaNo(d.TWFicha, "Q9202_1")
                                                 d.txOrdem.Text = "0"
                                                 UI.AnswerMsgBox(DialogResult.OK)
                                                 Programa.Clica(d, "SALVA")
                                                 d.txOrdem.Text = "2"
                                                 Programa.Clica(d, "SALVA")
                                                 ClicaNo(d.TWFicha, "Q9201_1")
                                                 UI.AnswerMsgBox(DialogResult.Yes)
                                                 Programa.Clica(d, "EXCLUI")
                                                 ' The status bar panel shows the form code. Tree
                                                 ' nodes are indexed from 1 up to Count, so every
                                                 ' node text is collected in order.
                                                 arvore = d.stBar.Panels(1).Text & ": " & String.Join(", ", Enumerable.Range(1, d.TWFicha.Nodes.Count).Select(Function(i) d.TWFicha.Nodes(i).Text))
                                                 Programa.Clica(d, "SAI")
                                             End Sub)
                   tela.cmdQuestoes.PerformClick()
                   ' Contains is used because later messages follow the refusal.
                   Assert.Contains("Crítica | Informe um número de ordem válido.", UI.Messages)
                   Assert.Equal("RF1: Questões da Ficha, RFG - RGrupo Ficha, 9202 - Instrutor", arvore)
                   ' After 9201 is deleted, one line remains: 9202 at order 2.
                   Assert.Equal("9202 2", String.Join(" ", Banco.Linhas("SELECT fadCodQuestao, fadOrdemQuestao FROM TRN_AVALREACAO_FICHADET WHERE fadCodFicha = 'RF1'").Single()))

                   tela.txDenom.Text = "RFicha Um Nova"
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("RFicha Um Nova", Banco.Valor("SELECT fahDenominacao FROM TRN_AVALREACAO_FICHAHDR WHERE fahCodFicha = 'RF1'"))
                   ClicaNo(tela.TWFicha, "FRF2")
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal(0, Conta("TRN_AVALREACAO_FICHAHDR WHERE fahCodFicha = 'RF2'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub FichaLigadaAEventoSoSaiConfirmadaELevaAsRespostas()
        UI.Run(Sub()
                   Programa.Principal()
                   DadosDaFicha()
                   ' Linking the form to the event and adding one answer makes the delete ask for
                   ' confirmation first.
                   Banco.Executa("UPDATE TRN_EVENTO SET eveCodFicha = 'RFI' WHERE eveCodCurso = 'RC1'")
                   Banco.Executa("INSERT INTO TRN_AVALREACAO_INDIV (ariCodEmpresa, ariCodCurso, ariCodEvento, ariCodFicha, ariNroFicha, ariCodQuestao, ariColunaResposta, ariTextoResposta) VALUES ('001', 'RC1', 'RE1', 'RFI', 1, 9301, 2, '')")
                   Dim tela = CType(Programa.Menu("mnuAvlReacOpc", 4), fARFichaHeader)
                   ClicaNo(tela.TWFicha, "FRFI")
                   ' No keeps the form. The count below shows nothing was removed.
                   UI.AnswerMsgBox(DialogResult.No)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal("Confirmação | Esta Ficha está associada a Eventos! Exclui assim mesmo?", UI.Messages.Last())
                   Assert.Equal(1, Conta("TRN_AVALREACAO_FICHAHDR WHERE fahCodFicha = 'RFI'"))
                   ClicaNo(tela.TWFicha, "FRFI")
                   UI.AnswerMsgBox(DialogResult.Yes)
                   ' On Yes, the header, its question lines and its answers all go, and the event
                   ' keeps its row with eveCodFicha set to NULL.
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal(0, Conta("TRN_AVALREACAO_FICHAHDR WHERE fahCodFicha = 'RFI'"))
                   Assert.Equal(0, Conta("TRN_AVALREACAO_FICHADET WHERE fadCodFicha = 'RFI'"))
                   Assert.Equal(0, Conta("TRN_AVALREACAO_INDIV WHERE ariCodFicha = 'RFI'"))
                   Assert.Equal(1, Conta("TRN_EVENTO WHERE eveCodCurso = 'RC1' AND eveCodFicha IS NULL"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TabulacaoIndividualComComentarios()
        UI.Run(Sub()
                   Programa.Principal()
                   DadosDaFicha()
                   Dim tela = CType(Programa.Menu("mnuAvlReacOpc", 6), fARFichaIndiv)
                   Escolhe("RC1") : tela.cmdPlist(0).PerformClick()
                   Escolhe("RE1") : tela.cmdPlist(1).PerformClick()
                   Escolhe("RFI") : tela.cmdPlist(2).PerformClick()
                   ' Choosing course, event and form on this screen stores the form on the event.
                   Assert.Equal("RFI", Banco.Valor("SELECT eveCodFicha FROM TRN_EVENTO WHERE eveCodCurso = 'RC1'"))
                   ' With no stored answers, the first form number offered is 1.
                   Assert.Equal("1", tela.txNroFicha.Text)
                   ' The unanswered scored question shows N/R, and the text question shows <texto>
                   ' instead of columns.
                   Assert.Equal("Conteúdo N/R|Sugestões <texto>", Celula(tela.grQuest, 1, 1) & " " & Celula(tela.grQuest, 1, 2) & "|" & Celula(tela.grQuest, 2, 1) & " " & Celula(tela.grQuest, 2, 2))
                   ' A question number that is not one of the form's is refused.
                   tela.txQuestao.Text = "x"
                   UI.AnswerMsgBox(DialogResult.OK)
                   ' Enter is sent through the protected OnKeyPress. "x" is not the number of a
                   ' question on the form, so it is refused.
                   GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tela.txQuestao, {New KeyPressEventArgs(ChrW(13))})
                   Assert.Equal("Crítica | Número de questão fora da faixa.", UI.Messages.Last())
                   ' A scored question opens the answer list; the pick is saved at once.
                   Escolhe("2") : ClicaGrade(tela.grQuest, 1)
                   ClicaGrade(tela.grQuest, 2)
                   tela.txValor.Text = "Muito bom"
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("BOM", Celula(tela.grQuest, 1, 2))

                   ' The next form is number 2, and its scored row starts again at N/R.
                   tela.cmdProxFicha.PerformClick()
                   Assert.Equal("2 N/R", tela.txNroFicha.Text & " " & Celula(tela.grQuest, 1, 2))
                   ' The answer list that the row click opens is cancelled, so a value is typed
                   ' instead. 3 is refused because the type has only two columns, and 1 is
                   ' accepted.
                   UI.OnShown(Of CRPLst80.PLLista)(Sub(f) f.Cancela.PerformClick())
                   ClicaGrade(tela.grQuest, 1)
                   tela.txValor.Text = "3"
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Crítica | Valor inválido!", UI.Messages.Last())
                   tela.txValor.Text = "1"
                   Programa.Clica(tela, "SALVA")
                   ' The expected rows are: form 1 with 9301 in column 2; form 1 with 9302 stored
                   ' in column 1 with its text; and form 2 with 9301 in column 1. Scored answers
                   ' have empty text.
                   Assert.Equal("1 9301 2 |1 9302 1 Muito bom|2 9301 1 ", String.Join("|", Banco.Linhas("SELECT ariNroFicha, ariCodQuestao, ariColunaResposta, ariTextoResposta FROM TRN_AVALREACAO_INDIV WHERE ariCodCurso = 'RC1' AND ariCodEvento = 'RE1' AND ariCodFicha = 'RFI' ORDER BY 1, 2").Select(Function(r) String.Join(" ", r))))
                   tela.cmdFichaAnt.PerformClick()
                   Assert.Equal("1 BOM", tela.txNroFicha.Text & " " & Celula(tela.grQuest, 1, 2))
                   ' Returning to form 1 shows BOM again. After this picker the row reads RUIM.
                   Escolhe("2") : tela.cmdPlist(3).PerformClick()
                   Assert.Equal("RUIM", Celula(tela.grQuest, 1, 2))
                   ' Clearing removes the last form.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   ' Yes confirms the clear. Form 2, the last one, loses its row, and both of form
                   ' 1's answers stay.
                   tela.cmdLimpaFicha.PerformClick()
                   Assert.Equal(0, Conta("TRN_AVALREACAO_INDIV WHERE ariCodCurso = 'RC1' AND ariNroFicha = 2"))
                   Assert.Equal(2, Conta("TRN_AVALREACAO_INDIV WHERE ariCodCurso = 'RC1' AND ariNroFicha = 1"))

                   Dim painel As String = Nothing
                   UI.OnShown(Of fARFichaComents)(Sub(c)
                                                  ' The three status panels show course, event and
                                                  ' form codes.
                                                  painel = c.stBar.Panels(1).Text & " " & c.stBar.Panels(2).Text & " " & c.stBar.Panels(3).Text
                                                  For Each t In {"Bom curso", "Sala fria"}
                                                      Programa.Clica(c, "INCLUI")
                                                      c.txComentario.Text = t
                                                      Programa.Clica(c, "SALVA")
                                                  Next
                                                  ' Two comments are added. The first is then edited
                                                  ' in grid row 1 and the second deleted from row 2,
                                                  ' leaving one comment numbered 1.
                                                  ClicaGrade(c.grQuest, 1)
                                                  c.txComentario.Text = "Curso muito bom"
                                                  Programa.Clica(c, "SALVA")
                                                  ClicaGrade(c.grQuest, 2)
                                                  UI.AnswerMsgBox(DialogResult.Yes)
                                                  Programa.Clica(c, "EXCLUI")
                                                  Programa.Clica(c, "SAI")
                                              End Sub)
                   tela.cmdComents.PerformClick()
                   Assert.Equal("RC1 RE1 RFI", painel)
                   Assert.Equal("1 Curso muito bom", String.Join("|", Banco.Linhas("SELECT arcNroComentario, arcComentario FROM TRN_AVALREACAO_COMENTARIO WHERE arcCodCurso = 'RC1' AND arcCodEvento = 'RE1' AND arcCodFicha = 'RFI'").Select(Function(r) String.Join(" ", r))))
               End Sub)
    End Sub

    <Fact>
    Public Sub TabulacaoDosResultadosComComentariosEImpressao()
        UI.Run(Sub()
                   Programa.Principal()
                   DadosDaFicha()
                   ' There are three forms for 9301: two answers in column 2 and one in column 1.
                   ' There is one text answer for 9302. This gives 1 of 3 RUIM (33,33) and 2 of 3
                   ' BOM (66,67).
                   Banco.Executa("INSERT INTO TRN_AVALREACAO_INDIV (ariCodEmpresa, ariCodCurso, ariCodEvento, ariCodFicha, ariNroFicha, ariCodQuestao, ariColunaResposta, ariTextoResposta) VALUES " &
                                 "('001', 'RC1', 'RE1', 'RFI', 1, 9301, 2, ''), ('001', 'RC1', 'RE1', 'RFI', 2, 9301, 2, ''), ('001', 'RC1', 'RE1', 'RFI', 3, 9301, 1, ''), ('001', 'RC1', 'RE1', 'RFI', 1, 9302, 1, 'Muito bom')")
                   Banco.Executa("INSERT INTO TRN_AVALREACAO_COMENTARIO (arcCodEmpresa, arcCodCurso, arcCodEvento, arcCodFicha, arcNroComentario, arcComentario) VALUES ('001', 'RC1', 'RE1', 'RFI', 1, 'Sala fria')")
                   ' Index 7 of the mnuAvlReacOpc menu opens the tabulation screen, and picking
                   ' the course fills its title label.
                   Dim tela = CType(Programa.Menu("mnuAvlReacOpc", 7), f76ARFichaTabulacao)
                   Escolhe("RC1") : tela.cmdPlist(0).PerformClick()
                   Assert.Equal("RCurso Um", tela.lblCurso.Caption)
                   ' A period with no forms says so and tabulates nothing.
                   tela.txeDtInicio.Text = "01/06/2020"
                   tela.txeDtFim.Text = "30/06/2020"
                   UI.AnswerMsgBox(DialogResult.OK)
                   tela.cmdTabula.PerformClick()
                   Assert.Equal("Tabulação | Nenhuma ficha encontrada no período.", UI.Messages.Last())
                   Assert.Equal(0, tela.TVQuestoes.Nodes.Count)

                   tela.txeDtInicio.Text = "01/05/2020"
                   tela.txeDtFim.Text = "31/05/2020"
                   tela.cmdTabula.PerformClick()
                   ' Three distinct form numbers were answered, so the total is 3.
                   Assert.Equal("3", tela.lblTotResp.Caption)
                   ' Trailing spaces are dropped before comparing. Leading spaces stay, which is
                   ' why the percentages keep their padded width.
                   Dim nos = Enumerable.Range(1, tela.TVQuestoes.Nodes.Count).Select(Function(i) tela.TVQuestoes.Nodes(i).Text.TrimEnd()).ToList()
                   ' N/R counts 0 because every form answered 9301. The text answer is listed
                   ' under its own heading.
                   Assert.Equal({"Questões Tabuladas", "Conteúdo", "1 -  33,33 - RUIM", "2 -  66,67 - BOM", "0 -   0,00 - N/R", "Questões Textuais", "1 - Muito bom"}, nos)
                   ' Four rows exist for the two questions, the same number as the answer lines in
                   ' the tree.
                   Assert.Equal(4, Conta("TRN_AVALREACAO_TABIMP WHERE atiCodQuestao IN (9301, 9302)"))

                   Dim comentarios As String = Nothing
                   UI.OnShown(Of fARTabComents)(Sub(c)
                                                    comentarios = c.txComents.Text
                                                    Programa.Clica(c, "SAI")
                                                End Sub)
                   tela.cmdComentarios.PerformClick()
                   ' Comments are listed as number, dash and text.
                   Assert.Equal("1 - Sala fria", comentarios.Trim())

                   Programa.Clica(tela, "IMPRIME")
                   Dim rel = Programa.Relatorio("rttbre")
                   Assert.Contains("TotResp= '3'", rel)
                   Assert.Contains("Curso= 'RC1 - RCurso Um'", rel)
                   Assert.Contains("comentarios", rel)
                   ' The typed dates 01/05/2020 and 31/05/2020 become Date(2020,5,1) to
                   ' Date(2020,5,31) in the formula.
                   Assert.Contains("{TRN_EVENTO.eveCodCurso} = 'RC1' AND {TRN_EVENTO.eveDataInicio} in Date(2020,5,1) to  Date(2020,5,31)", rel)
               End Sub)
    End Sub
End Class
