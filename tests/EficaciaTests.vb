Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Avaliação › Avaliação de Eficácia do Treinamento (MDITrein.mnuAvalEficOpc): question types with
''' their column titles, question groups, questions, the evaluation sheet and its questions, the
''' sheet's emission, the answers of each participant and the tabulation of the results. Test rows:
''' codes starting with "E", question types and questions 901 and up, people 9101 and up.
''' </summary>
Public Class EficaciaTests
    ' ---- what a user does that the shared helpers leave out ----

    ''' <summary>A click on a row of a grid or a list, after the test set its Row (or selection).</summary>
    Private Shared Sub Clique(ByVal c As Control)
        ' OnClick is protected, so reflection raises the control's Click handlers as a user click
        ' would. Pump then lets the messages they post run before the test goes on.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        UI.Pump()
    End Sub

    ''' <summary>A mouse click on the text of a tree node.</summary>
    Private Shared Sub ClicaNo(ByVal arvore As TreeView, ByVal no As TreeNode)
        ' The click point is two pixels into the node's text and halfway down its height, so a
        ' handler that tests where the click fell finds this node.
        Dim b = no.Bounds
        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(arvore,
            {New TreeNodeMouseClickEventArgs(no, MouseButtons.Left, 1, b.X + 2, b.Y + b.Height \ 2)})
        UI.Pump()
    End Sub

    ''' <summary>Runs abre, which opens the modal screen T, and works that screen from its own message
    ''' loop (so that what it opens in turn is answered too); a failure there closes it and fails here.</summary>
    Private Shared Sub NaTela(Of T As Form)(ByVal abre As Action, ByVal acao As Action(Of T))
        ' Collects a failure from the screen's own message loop, since an assertion thrown there
        ' would not reach the caller.
        Dim falha As Exception = Nothing
        ' BeginInvoke posts the action to run after the form is shown, inside the modal loop that
        ' abre is still blocked on. Boxes the screen opens in turn are then answered from that
        ' loop too.
        UI.OnShown(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                     Try
                                                                         acao(f)
                                                                     Catch ex As Exception
                                                                         falha = ex
                                                                         ' Disposing the form ends its modal loop, so abre
                                                                         ' returns and the failure is rethrown below.
                                                                         f.Dispose()
                                                                     End Try
                                                                 End Sub)))
        abre()
        ' The original exception stays as the inner one, keeping its stack for the report.
        If falha IsNot Nothing Then Throw New Exception(falha.Message, falha)
    End Sub

    ''' <summary>
    ''' Walks the tree in pre-order, each node followed by all its children, so the joined texts
    ''' read top to bottom as the tree shows.
    ''' </summary>
    Private Shared Function Nos(ByVal arvore As TreeView) As List(Of TreeNode)
        Dim todos As New List(Of TreeNode)
        ' The lambda is declared before it is assigned, so it can call itself for each node's
        ' children.
        Dim junta As Action(Of TreeNodeCollection) = Sub(c)
                                                        For Each n As TreeNode In c : todos.Add(n) : junta(n.Nodes) : Next
                                                    End Sub
        junta(arvore.Nodes)
        Return todos
    End Function

    Private Shared Function Textos(ByVal arvore As TreeView) As String
        Return String.Join(" | ", Nos(arvore).Select(Function(n) n.Text))
    End Function

    Private Shared Function Linhas(ByVal sql As String, ByVal ParamArray valores() As Object) As String
        ' Rows are joined by " / " and columns by ",". Convert.ToString turns a null or DBNull
        ' into "", which gives the trailing commas of empty columns in the expected strings. The
        ' values fill the query's "?" marks.
        Return String.Join(" / ", Banco.Linhas(sql, valores).Select(Function(r) String.Join(",", r.Select(Function(v) Convert.ToString(v)))))
    End Function

    ''' <summary>Removes the test rows; with dados, lays down the evaluation the later jobs rest on:
    ''' a choice type 901 (BOM, RUIM) and a free-text type 902, group E1 with questions 901 and 902,
    ''' sheet EF1 holding both, course EC1 with event EV1 (March 2024) and its participants 9101 and
    ''' 9102 of person types E1 and E2, branch 1, lotação L1.</summary>
    Private Shared Sub Base(Optional ByVal dados As Boolean = True)
        ' Answers and sheet lines are deleted before the sheets, questions and types they point
        ' to. The filters match the test ranges: codes beginning with E, numbers from 900, people
        ' 9100 to 9199.
        For Each comando In {"DELETE FROM TRN_AVALEFIC_INDIV WHERE einCodFicha LIKE 'E%'",
                             "DELETE FROM TRN_AVALEFIC_FICHADET WHERE efdCodFicha LIKE 'E%'",
                             "DELETE FROM TRN_AVALEFIC_FICHAHDR WHERE efhCodFicha LIKE 'E%'",
                             "DELETE FROM TRN_AVALEFIC_QUESTAO WHERE eqsCodQuestao >= 900 OR eqsCodGrupo LIKE 'E%'",
                             "DELETE FROM TRN_QUESTAOAVAL_GRUPO WHERE egrCodGrupo LIKE 'E%'",
                             "DELETE FROM TRN_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao >= 900",
                             "DELETE FROM TRN_AVALEFIC_TPQUESTAO WHERE etqTipoQuestao >= 900",
                             "DELETE FROM TRN_CURSO WHERE crsCodCurso LIKE 'E%'",
                             "DELETE FROM TRN_EVENTO WHERE eveCodCurso LIKE 'E%'",
                             "DELETE FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso LIKE 'E%'",
                             "DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa BETWEEN 9100 AND 9199",
                             "DELETE FROM PESSOA_PESS WHERE pesCodPessoa BETWEEN 9100 AND 9199",
                             "DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 9100 AND 9199",
                             "DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa LIKE 'E%'"}
            Banco.Executa(comando)
        Next
        ' Base(False) leaves the test tables empty for tests that build their own rows through the
        ' screens.
        If Not dados Then Exit Sub
        ' The first inserts give no column list, so they depend on the tables' column order.
        For Each comando In {"INSERT INTO TRN_AVALEFIC_TPQUESTAO VALUES (901,'E Escala',0,2),(902,'E Texto',1,1)",
                             "INSERT INTO TRN_TPQUESTAOAVAL_TITCOL VALUES (901,1,'BOM'),(901,2,'RUIM')",
                             "INSERT INTO TRN_QUESTAOAVAL_GRUPO VALUES ('E1','Grupo E1')",
                             "INSERT INTO TRN_AVALEFIC_QUESTAO VALUES (901,901,'Questao 901','E1',''),(902,902,'Questao 902','E1','')",
                             "INSERT INTO TRN_AVALEFIC_FICHAHDR VALUES ('EF1','Ficha E',0)",
                             "INSERT INTO TRN_AVALEFIC_FICHADET VALUES ('EF1',901,1),('EF1',902,2)",
                             "INSERT INTO TRN_CURSO (crsCodEmpresa,crsCodCurso,crsTituloCurso) VALUES ('001','EC1','Curso E1')",
                             "INSERT INTO TRN_EVENTO (eveCodEmpresa,eveCodCurso,eveCodEvento,eveTituloEvento,eveDataInicio) VALUES ('001','EC1','EV1','Turma E1','2024-03-01')",
                             "INSERT INTO TRN_EVENTO_PARTICIP (evpCodEmpresa,evpCodCurso,evpCodEvento,evpCodPessoa,evpSituacao,evpHabilitado) VALUES ('001','EC1','EV1',9101,1,0),('001','EC1','EV1',9102,0,0)",
                             "INSERT INTO MATRICULA_EXTERNA (mteCandidato,mteCodEmpresa,mteCodPessoa,mteNomeExtenso,mteNroFilial,mteNroMatrExterno,mteUltSituacao) VALUES (0,'001',9101,'Pessoa E1',1,9101,'1'),(0,'001',9102,'Pessoa E2',1,9102,'1')",
                             "INSERT INTO PESSOA_PESS (pesCodPessoa,pesNomeExtenso,pesTipoPessoa) VALUES (9101,'Pessoa E1','E1'),(9102,'Pessoa E2','E2')",
                             "INSERT INTO PESSOA_FUNC (pfuCodPessoa,pfuCodLotacao) VALUES (9101,'L1'),(9102,'L1')",
                             "INSERT INTO TIPO_PESSOA (tppCodTipoPessoa,tppDenominacao) VALUES ('E1','Tipo E1'),('E2','Tipo E2')"}
            Banco.Executa(comando)
        Next
    End Sub

    ' ---- the jobs ----

    <Fact>
    Public Sub TiposDeQuestaoGuardamSeusTitulosDeColuna()
        UI.Run(Sub()
                   Programa.Principal()
                   ' The cleanup follows Programa.Principal, after the program start.
                   Base(False)
                   ' Index 0 of the menu array opens the question type screen, and the form is
                   ' returned for the test to work.
                   Dim t = CType(Programa.Menu("mnuAvalEficOpc", 0), f77AvalEficTpQuestao)
                   For Each tipo In {"901", "902"}
                       Programa.Clica(t, "INCLUI")
                       t.txTipo.Text = tipo
                       t.txDenom.Text = "E Tipo " & tipo
                       Programa.Clica(t, "SALVA")
                   Next
                   ' The titles of a chosen type: two added, the reserved N/R refused, one renamed, one removed.
                   ClicaNo(t.TWTipos, t.TWTipos.Nodes("F901"))
                   ' Titles are typed in lower case. The row checked below holds OTIMO, so the
                   ' screen stores them in upper case, and "n/r" is refused as the reserved N/R.
                   For Each titulo In {"Bom", "Ruim", "n/r"}
                       t.cmdIncTit.PerformClick()
                       t.txTitulo.Text = titulo
                       If titulo = "n/r" Then UI.AnswerMsgBox(DialogResult.OK)
                       t.cmdSalvaTit.PerformClick()
                   Next
                   Assert.Contains("N/R", UI.Messages.Last())
                   ' ListIndex 0 selects Bom, and saving with new text renames it in place,
                   ' keeping column 1. Index 1 then selects Ruim for removal.
                   t.List1.ListIndex = 0
                   t.txTitulo.Text = "Otimo"
                   t.cmdSalvaTit.PerformClick()
                   t.List1.ListIndex = 1
                   t.cmdExcTit.PerformClick()
                   Assert.Equal("901,1,OTIMO", Linhas("SELECT * FROM TRN_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao >= 900"))
                   ' A type renamed, then 902 deleted once confirmed.
                   t.txDenom.Text = "E Escala"
                   Programa.Clica(t, "SALVA")
                   ClicaNo(t.TWTipos, t.TWTipos.Nodes("F902"))
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(t, "EXCLUI")
                   Assert.Equal("901,E Escala,0,1", Linhas("SELECT * FROM TRN_AVALEFIC_TPQUESTAO WHERE etqTipoQuestao >= 900"))
                   Assert.Equal("Tipos Existentes | 901 - E Escala", Textos(t.TWTipos))
               End Sub)
    End Sub

    <Fact>
    Public Sub GruposDeQuestoesIncluemEditamExcluemERecusamCodigoRepetido()
        UI.Run(Sub()
                   Programa.Principal()
                   Base(False)
                   Dim t = CType(Programa.Menu("mnuAvalEficOpc", 1), f77AvalEficGrpQuestao)
                   For Each codigo In {"E1", "E2"}
                       Programa.Clica(t, "INCLUI")
                       t.txCodGrupo.Text = codigo
                       t.txDenom.Text = "Grupo " & codigo
                       Programa.Clica(t, "SALVA")
                   Next
                   ' A second E1 is refused with "Registro já cadastrado". CANCELA then drops the
                   ' unsaved insert.
                   Programa.Clica(t, "INCLUI")
                   t.txCodGrupo.Text = "E1"
                   t.txDenom.Text = "Outro"
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(t, "SALVA")
                   Assert.Contains("Registro já cadastrado", UI.Messages.Last())
                   Programa.Clica(t, "CANCELA")
                   ' Row 0 is the grid's header, so row 1 is E1 and row 2 is E2.
                   t.grGrupo.Row = 1 : Clique(t.grGrupo)
                   t.txDenom.Text = "Grupo um"
                   Programa.Clica(t, "SALVA")
                   t.grGrupo.Row = 2 : Clique(t.grGrupo)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(t, "EXCLUI")
                   Assert.Equal("E1,Grupo um", Linhas("SELECT * FROM TRN_QUESTAOAVAL_GRUPO WHERE egrCodGrupo LIKE 'E%'"))
                   Assert.Equal("E1", Celula(t.grGrupo, 1, 0))
                   ' After E2 is deleted, row 2 no longer shows a code.
                   Assert.Equal("", Celula(t.grGrupo, 2, 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub QuestoesSaoCadastradasComTipoEGrupoDasListasEListadasPorGrupo()
        UI.Run(Sub()
                   Programa.Principal()
                   Base(False)
                   ' Type 901 and group E1 are inserted directly, so both lists have something to
                   ' pick.
                   Banco.Executa("INSERT INTO TRN_AVALEFIC_TPQUESTAO VALUES (901,'E Escala',0,0)")
                   Banco.Executa("INSERT INTO TRN_QUESTAOAVAL_GRUPO VALUES ('E1','Grupo E1')")
                   Dim q = CType(Programa.Menu("mnuAvalEficOpc", 2), f77AvalEficQuestoes)
                   For Each n In {"901", "902"}
                       Programa.Clica(q, "INCLUI")
                       q.txNroQuestao.Text = n
                       ' Escolhe readies the code that the next list button takes. The label check
                       ' shows the group list filling lblGrupo with the group's name.
                       Escolhe("901")
                       q.cmdPlist(0).PerformClick()
                       Escolhe("E1")
                       q.cmdPlist(1).PerformClick()
                       Assert.Equal("Grupo E1", q.lblGrupo.Caption)
                       ' A text past 250 characters goes on in the second column.
                       q.txTextoQuestao.Text = "Questao " & n & New String("x"c, 239) & "fim"
                       Programa.Clica(q, "SALVA")
                   Next
                   Assert.Equal("fim", Banco.Valor("SELECT eqsTexto1 FROM TRN_AVALEFIC_QUESTAO WHERE eqsCodQuestao = 901"))
                   ' The group's own row, then its questions.
                   Assert.Equal("||E1|Grupo E1", String.Join("|", Enumerable.Range(0, 4).Select(Function(c) Celula(q.grQuest, 1, c))))
                   Assert.Equal("902|901|E1", String.Join("|", Enumerable.Range(0, 3).Select(Function(c) Celula(q.grQuest, 3, c))))
                   q.grQuest.Row = 2 : Clique(q.grQuest)
                   q.txTextoQuestao.Text = "Mudada"
                   ' The new text fits one column, so eqsTexto1 ends empty, as the trailing comma
                   ' of the expected row shows.
                   Programa.Clica(q, "SALVA")
                   q.grQuest.Row = 3 : Clique(q.grQuest)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(q, "EXCLUI")
                   Assert.Equal("901,901,Mudada,E1,", Linhas("SELECT * FROM TRN_AVALEFIC_QUESTAO WHERE eqsCodQuestao >= 900"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TipoGrupoEQuestaoEmUsoNaoSaoExcluidos()
        UI.Run(Sub()
                   Programa.Principal()
                   Base()
                   ' Cleared so the count at 349 holds only this test's messages.
                   UI.Messages.Clear()
                   Dim t = CType(Programa.Menu("mnuAvalEficOpc", 0), f77AvalEficTpQuestao)
                   ' Type 901 is used by question 901 of Base, so its deletion must be refused.
                   ClicaNo(t.TWTipos, t.TWTipos.Nodes("F901"))
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(t, "EXCLUI")
                   Programa.Clica(t, "SAI")
                   Dim g = CType(Programa.Menu("mnuAvalEficOpc", 1), f77AvalEficGrpQuestao)
                   ' Looks for E1 across the data rows, skipping header row 0, rather than
                   ' assuming its position.
                   g.grGrupo.Row = Enumerable.Range(1, g.grGrupo.Rows - 1).First(Function(r) Celula(g.grGrupo, r, 0) = "E1")
                   Clique(g.grGrupo)
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(g, "EXCLUI")
                   Programa.Clica(g, "SAI")
                   Dim q = CType(Programa.Menu("mnuAvalEficOpc", 2), f77AvalEficQuestoes)
                   ' Row 2 is the first question under group E1, and that question is on sheet
                   ' EF1.
                   q.grQuest.Row = 2 : Clique(q.grQuest)
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(q, "EXCLUI")
                   ' One refusal each for the type, the group and the question. The counts below
                   ' show nothing was removed.
                   Assert.Equal(3, UI.Messages.Where(Function(m) m.Contains("Exclusão não permitida")).Count())
                   Assert.Equal(2L, Convert.ToInt64(Banco.Valor("SELECT COUNT(*) FROM TRN_AVALEFIC_QUESTAO WHERE eqsCodQuestao >= 900")))
                   Assert.Equal(2L, Convert.ToInt64(Banco.Valor("SELECT COUNT(*) FROM TRN_AVALEFIC_TPQUESTAO WHERE etqTipoQuestao >= 900")))
                   Assert.Equal(1L, Convert.ToInt64(Banco.Valor("SELECT COUNT(*) FROM TRN_QUESTAOAVAL_GRUPO WHERE egrCodGrupo LIKE 'E%'")))
               End Sub)
    End Sub

    <Fact>
    Public Sub FichaDeAvaliacaoEMontadaComSuasQuestoes()
        UI.Run(Sub()
                   Programa.Principal()
                   Base()
                   ' Base's sheet EF1 is removed so the screen can create it again. Its questions
                   ' and types stay for the detail screen.
                   Banco.Executa("DELETE FROM TRN_AVALEFIC_FICHADET WHERE efdCodFicha LIKE 'E%'")
                   Banco.Executa("DELETE FROM TRN_AVALEFIC_FICHAHDR WHERE efhCodFicha LIKE 'E%'")
                   Dim t = CType(Programa.Menu("mnuAvalEficOpc", 4), f77AvalEficFichaHeader)
                   For Each codigo In {"EF1", "EF2"}
                       Programa.Clica(t, "INCLUI")
                       t.txCodFicha.Text = codigo
                       t.txDenom.Text = "Ficha " & codigo
                       t.chkHabilitado.Value = 1
                       Programa.Clica(t, "SALVA")
                   Next
                   ' A sheet without a name is refused.
                   Programa.Clica(t, "INCLUI")
                   t.txCodFicha.Text = "EF3"
                   ' The name is typed and then erased, leaving it empty for the save.
                   t.txDenom.Text = "x"
                   t.txDenom.Text = ""
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(t, "SALVA")
                   Assert.Contains("Informe a denominação", UI.Messages.Last())
                   Programa.Clica(t, "CANCELA")
                   ' After the cancel no sheet is current, so EXCLUI stays disabled.
                   Assert.False(Programa.Botao(t, "EXCLUI").Enabled)
                   ' An insert left unsaved gives way to the sheet clicked in the tree.
                   Programa.Clica(t, "INCLUI")
                   ' Clicking EF1 in the tree while an insert is open loads EF1 instead. The
                   ' following save updates its name and disabled flag, as 413 confirms.
                   ClicaNo(t.TWFicha, t.TWFicha.Nodes("FEF1"))
                   t.txDenom.Text = "Ficha um"
                   t.chkHabilitado.Value = 0
                   Programa.Clica(t, "SALVA")
                   ' Its questions: two picked from the list, an order out of 1..99 refused, one removed.
                   ClicaNo(t.TWFicha, t.TWFicha.Nodes("FEF1"))
                   ' cmdQuestoes opens the modal detail screen for the selected sheet, shown in
                   ' status panel 1.
                   NaTela(Of f77AvalEficFichaDetalhe)(Sub() t.cmdQuestoes.PerformClick(), Sub(d)
                                                          Assert.Equal("EF1", d.stBar.Panels(1).Text)
                                                          For Each q In {"901", "902"}
                                                              Programa.Clica(d, "INCLUI")
                                                              Escolhe(q, 1)
                                                              d.cmdPlist.PerformClick()
                                                              ' 901 first gets order 100, outside 1 to 99. That
                                                              ' save is refused, and 901 is saved with order 2,
                                                              ' while 902 gets order 1.
                                                              d.txOrdem.Text = If(q = "901", "100", "1")
                                                              If q = "901" Then
                                                                  UI.AnswerMsgBox(DialogResult.OK)
                                                                  Programa.Clica(d, "SALVA")
                                                                  d.txOrdem.Text = "2"
                                                              End If
                                                              Programa.Clica(d, "SALVA")
                                                          Next
                                                          ' Under the group node the questions follow their
                                                          ' order, 902 (order 1) before 901 (order 2).
                                                          Assert.Equal("Questões da Ficha | E1 - Grupo E1 | 902 - Questao 902 | 901 - Questao 901", Textos(d.TWFicha))
                                                          ' The node key joins the question and its order, so
                                                          ' "Q902@1" is question 902 at order 1.
                                                          ClicaNo(d.TWFicha, d.TWFicha.Nodes("Q902@1"))
                                                          UI.AnswerMsgBox(DialogResult.Yes)
                                                          Programa.Clica(d, "EXCLUI")
                                                          Programa.Clica(d, "SAI")
                                                      End Sub)
                   Assert.Equal("EF1,901,2", Linhas("SELECT * FROM TRN_AVALEFIC_FICHADET WHERE efdCodFicha LIKE 'E%'"))
                   ClicaNo(t.TWFicha, t.TWFicha.Nodes("FEF2"))
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(t, "EXCLUI")
                   Assert.Equal("EF1,Ficha um,0", Linhas("SELECT * FROM TRN_AVALEFIC_FICHAHDR WHERE efhCodFicha LIKE 'E%'"))
                   Assert.Equal("Fichas de Avaliação de Eficácia | EF1 - Ficha um", Textos(t.TWFicha))
               End Sub)
    End Sub

    <Fact>
    Public Sub EmissaoDaFichaImprimeOsCursosEPessoasEscolhidos()
        UI.Run(Sub()
                   Programa.Principal()
                   Base()
                   Dim t = CType(Programa.Menu("mnuAvalEficOpc", 6), f77AvalEficEmissaoFicha)
                   Escolhe("EF1")
                   t.cmdPlst(1).PerformClick()
                   Assert.Equal("Ficha E", t.lblFicha.Caption)
                   ' A course added meanwhile shows once the companies are ticked again and the tab left.
                   Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa,crsCodCurso,crsTituloCurso) VALUES ('001','EC2','Curso E2')")
                   t.lstEmpresa.Selected(0) = False
                   t.lstEmpresa.Selected(0) = True
                   t.SSTab1.Tab = 4
                   Dim cursos = Enumerable.Range(0, t.lstCurso.ListCount).Where(Function(i) t.lstCurso.List(i).Contains("Curso E")).ToList()
                   Assert.Equal(2, cursos.Count)
                   t.cmdSelTodos.PerformClick()
                   Assert.Equal(t.lstCurso.ListCount, t.lstCurso.SelCount)
                   t.cmdDesmTodos.PerformClick()
                   Assert.Equal(0, t.lstCurso.SelCount)
                   ' Only the first of the two test courses is ticked. The selection text below
                   ' shows it is EC1.
                   t.lstCurso.Selected(cursos(0)) = True
                   t.SSTab1.Tab = 5
                   t.lstTpPess.Selected(Enumerable.Range(0, t.lstTpPess.ListCount).First(Function(i) t.lstTpPess.List(i).StartsWith("E1"))) = True
                   t.SSTab1.Tab = 6
                   ' Ticking or clearing all on the people tab before anyone is added does nothing.
                   t.cmdSelTodos.PerformClick() : t.cmdDesmTodos.PerformClick()
                   ' The registration box sits inside the CRMATR1 control, so Find searches its
                   ' nested controls by name.
                   Dim matricula = CType(t.CRMATR1.Controls.Find("txMatricula", True)(0), TextBox)
                   matricula.Text = "9101"
                   ' Enter, raised through the protected OnKeyDown, adds person 9101 to LstColab,
                   ' with the code kept in ItemData.
                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(matricula, {New KeyEventArgs(Keys.Enter)})
                   Assert.Equal(9101, t.LstColab.ItemData(0))
                   ' Reversed dates are refused; then the print.
                   t.txeDataInicio.Text = "01/02/2024"
                   t.txeDataFinal.Text = "01/01/2024"
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(t, "IMPRIME")
                   Assert.Contains("data final", UI.Messages.Last())
                   t.txeDataFinal.Text = "31/12/2024"
                   ' Deletes the report's earlier text output, so a file from a previous run
                   ' cannot satisfy the checks below.
                   IO.File.Delete(IO.Path.ChangeExtension(CR77Lib.CR_f76MontaNomeExterno("rtfave"), ".txt"))
                   Programa.Clica(t, "IMPRIME")
                   Dim rel = Programa.Relatorio("rtfave")
                   ' The selection combines company 001, person type E1, course EC1, the date
                   ' range and person 9101, each from what the test chose.
                   Assert.Contains("Seleção:  {MATRICULA_EXTERNA.mteCodEmpresa} in ['001'] AND {PESSOA_PESS.pesTipoPessoa} in ['E1'] AND (({TRN_CURSO.crsCodEmpresa} = '001' AND {TRN_CURSO.crsCodCurso} = 'EC1')) AND {TRN_EVENTO.EVEDATAINICIO} in Date(2024,2,1) to  Date(2024,12,31) AND {MATRICULA_EXTERNA.mteCodPessoa} IN [9101]", rel)
                   Assert.Contains("CodFicha= 'EF1'", rel)
                   Assert.Contains("NomeFicha= '(Ficha E)'", rel)
               End Sub)
    End Sub

    <Fact>
    Public Sub RespostasDeCadaParticipanteSaoGravadas()
        UI.Run(Sub()
                   Programa.Principal()
                   Base()
                   Dim t = CType(Programa.Menu("mnuAvalEficOpc", 8), f77AvalEficParticipantes)
                   ' The course is picked before the event, since the event list follows the
                   ' chosen course.
                   Escolhe("EC1")
                   t.cmdPlist(2).PerformClick()
                   Escolhe("EV1")
                   t.cmdPlist(0).PerformClick()
                   ' Ordered by name, Pessoa E1 is row 1 and Pessoa E2 row 2. Base gave 9102
                   ' situação 0, shown as Em Andamento.
                   Programa.Clica(t, "ORDNOME")
                   Assert.Equal("9102|Pessoa E2|Em Andamento", String.Join("|", Enumerable.Range(0, 3).Select(Function(c) Celula(t.grPart, 2, c))))
                   t.grPart.Row = 1 : Clique(t.grPart)
                   ' EDITA opens the modal answer screen for the clicked participant, 9101, on
                   ' sheet EF1.
                   NaTela(Of f77AvalEficFichaIndiv)(Sub() Programa.Clica(t, "EDITA"), Sub(d)
                                                        Assert.Equal("EF1", d.txCodFicha.Text)
                                                        Assert.Equal("Pessoa E1", d.stBar.Panels(2).Text)
                                                        ' A question number that is not one of the sheet's is refused.
                                                        d.txQuestao.Text = "x"
                                                        UI.AnswerMsgBox(DialogResult.OK)
                                                        ' Character 13 is Enter, raised through the
                                                        ' protected OnKeyPress, so the number "x" is checked
                                                        ' and refused.
                                                        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.txQuestao, {New KeyPressEventArgs(ChrW(13))})
                                                        Assert.Equal("Crítica | Número de questão fora da faixa.", UI.Messages.Last())
                                                        ' A choice question with no answer opens the answers' list, whose pick is saved.
                                                        Escolhe("2")
                                                        d.grQuest.Row = 1 : d.grQuest.Col = 1 : Clique(d.grQuest)
                                                        Assert.Equal("RUIM", Celula(d.grQuest, 1, 2))
                                                        ' Row 2 is free-text question 902, whose answer goes
                                                        ' in txValorL.
                                                        d.grQuest.Row = 2 : d.grQuest.Col = 1 : Clique(d.grQuest)
                                                        d.txValorL.Text = "Texto livre E"
                                                        Programa.Clica(d, "SALVA")
                                                        Programa.Clica(d, "SAI")
                                                    End Sub)
                   ' 901 is stored with answer column 2 and no text, and 902 with column 1 and the
                   ' typed text, both on sheet number 0.
                   Assert.Equal("001,9101,001,EC1,EV1,EF1,0,901,2, / 001,9101,001,EC1,EV1,EF1,0,902,1,Texto livre E",
                                Linhas("SELECT einCodEmpresa,einCodPessoa,einCodEmpCurso,einCodCurso,einCodEvento,einCodFicha,einNroFicha,einCodQuestao,einColunaResposta,einTextoResposta1 FROM TRN_AVALEFIC_INDIV WHERE einCodFicha LIKE 'E%' ORDER BY einCodQuestao"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TabulacaoContaAsRespostasPorTipoDePessoaEQuebraEImprime()
        UI.Run(Sub()
                   Programa.Principal()
                   Base()
                   ' Three answers: 9101 chose column 2 (RUIM) and 9102 column 1 (BOM) on 901, and
                   ' 9101 wrote text on 902.
                   Banco.Executa("INSERT INTO TRN_AVALEFIC_INDIV (einCodEmpresa,einCodPessoa,einCodEmpCurso,einCodCurso,einCodEvento,einCodFicha,einNroFicha,einCodQuestao,einColunaResposta,einTextoResposta1) VALUES " &
                                 "('001',9101,'001','EC1','EV1','EF1',0,901,2,''),('001',9102,'001','EC1','EV1','EF1',0,901,1,''),('001',9101,'001','EC1','EV1','EF1',0,902,1,'Gostei E')")
                   Dim t = CType(Programa.Menu("mnuAvalEficOpc", 9), f77AvalEficFichaTabulacao)
                   Escolhe("EF1")
                   t.cmdPlst(1).PerformClick()
                   t.txeDtInicio.Text = "01/01/2024"
                   t.txeDtFim.Text = "31/12/2024"
                   ' Without a course nothing is tabulated.
                   UI.AnswerMsgBox(DialogResult.OK)
                   t.cmdTabula.PerformClick()
                   Assert.StartsWith("Crítica |", UI.Messages.Last())
                   Assert.Equal(0, t.TVQuestoes.Nodes.Count)
                   Escolhe("EC1")
                   t.cmdPlst(2).PerformClick()
                   t.cmdTabula.PerformClick()
                   ' Two answers to 901 give 1 of 2 each, so BOM and RUIM show 50,00 and N/R shows
                   ' 0. Question 902 lists the person who wrote text.
                   Assert.Equal("Questões Tabuladas | Questao 901 | 1 - 50,00 - BOM | 1 - 50,00 - RUIM | 0 - 0,00 - N/R | Questao 902 | 9101 - Pessoa E1", Textos(t.TVQuestoes))
                   ' The station number keeps this run's rows apart in TRN_AVALEFIC_TABIMP.
                   Dim estacao = CR77LibLogin.HSIS.NroEstacao
                   ' Each row holds the break type, question position, answer column, count,
                   ' percentage, total answers and order. N/R takes column 0 and comes third. The
                   ' text answer has its own row with no title or count.
                   Assert.Equal("1,1,1,901,BOM,1,50,2,,1 / 1,1,2,901,RUIM,1,50,2,,2 / 1,1,0,901,N/R,0,0,2,,3 / 1,2,1,902,,0,0,0,Gostei E,0",
                                Linhas("SELECT etiTipoQuebraRelatorio,etiNroQuestao,etiNroColunaResp,etiCodQuestao,etiTituloColuna,etiFreqResposta,etiPercentual,etiTotalRespostas,etiTextoResposta1,etiNroOrdem FROM TRN_AVALEFIC_TABIMP WHERE etiNroEstacao = ? ORDER BY etiNroQuestao,etiNroOrdem", estacao))
                   ' The whole text of an answer shows once its person is clicked.
                   ClicaNo(t.TVQuestoes, Nos(t.TVQuestoes).Last())
                   Assert.Equal("Gostei E", t.txValorL.Text)
                   ' Person type E2 only.
                   t.cmdSelTodos.PerformClick()
                   Assert.Equal(t.lstTpPes.ListCount, t.lstTpPes.SelCount)
                   t.cmdDesmTodos.PerformClick()
                   ' Only 9102 has type E2. Its single BOM answer gives 100,00, and 902 drops out
                   ' because 9102 wrote no text.
                   t.lstTpPes.Selected(Enumerable.Range(0, t.lstTpPes.ListCount).First(Function(i) t.lstTpPes.List(i) = "E2-Tipo E2")) = True
                   t.cmdTabula.PerformClick()
                   Assert.Equal("Questões Tabuladas | Questao 901 | 1 - 100,00 - BOM | 0 - 0,00 - RUIM | 0 - 0,00 - N/R", Textos(t.TVQuestoes))
                   ' A break by branch groups the questions under each branch.
                   t.cmdDesmTodos.PerformClick()
                   t.opRes(1).Value = True
                   t.cmdTabula.PerformClick()
                   Assert.StartsWith("Questões Tabuladas | Filial 1 | Questao 901 | 1 - 50,00 - BOM", Textos(t.TVQuestoes))
                   ' Rows of branch 1 carry break type 2 rather than the 1 of the plain
                   ' tabulation.
                   Assert.Equal(2L, Convert.ToInt64(Banco.Valor("SELECT MIN(etiTipoQuebraRelatorio) FROM TRN_AVALEFIC_TABIMP WHERE etiNroEstacao = ? AND etiNroFilial = 1", estacao)))
                   Programa.Clica(t, "IMPRIME")
                   Dim rel = Programa.Relatorio("rttbae")
                   ' The printed report selects the rows by this station's number, and the chosen
                   ' sheet and period are passed as parameters.
                   Assert.Contains("Seleção: {TRN_AVALEFIC_TABIMP.etiNroEstacao} = " & estacao, rel)
                   Assert.Contains("FichaEntrevista= 'EF1'", rel)
                   Assert.Contains("PeriodoFim= '31/12/2024'", rel)
               End Sub)
    End Sub
End Class
