Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Cadastros › Cursos, Disciplinas and Instrutores, driven from MDITrein's menu through the
''' screens' toolbars, buttons and pick lists, checked in MariaDB and in the report stand-in's file.
''' Test codes start with "A".
''' </summary>
Public Class CadastrosCursosTests

    ' ---- Cursos (f77CursoGuia, f77CursoEdita, f77CursoEditaDP and their child screens) ----

    <Fact>
    Public Sub CursosDoEditorSaoListadosEditadosBuscadosImpressosEExcluidos()
        UI.Run(Sub()
                 Programa.Principal()
                 LimpaCursos()
                 Dim guia As f77CursoGuia = Programa.Menu("mnuCadOpc", 0)
                 ' A02 is included before A01, and the titles are crossed (A01 Beta, A02 Alfa).
                 ' The list order checked below can then only come from the code or name ordering,
                 ' not from insertion order.
                 For Each c In {"A02", "A01"}
                     ' Each pass registers its own handler before the INCLUI click that opens the
                     ' edit screen. The handler fills it, saves and leaves.
                     UI.OnShown(Of f77CursoEdita)(Sub(f)
                                                  f.txCdCurso.Text = c
                                                  f.txDenom.Text = If(c = "A01", "Beta", "Alfa")
                                                  f.txNroVagas.Text = "12"
                                                  Programa.Clica(f, "SALVA")
                                                  Programa.Clica(f, "SAI")
                                              End Sub)
                     Programa.Clica(guia, "INCLUI")
                 Next
                 ' Texto joins each row's columns with "|", and ORDER BY 1 sorts by code. Both
                 ' courses are expected with 12 places.
                 Assert.Equal({"A01|Beta|12", "A02|Alfa|12"}, Texto("SELECT crsCodCurso, crsTituloCurso, crsNumeroVagas FROM TRN_CURSO WHERE crsCodCurso LIKE 'A%' ORDER BY 1"))
                 Assert.Equal({"A01 - Beta", "A02 - Alfa"}, Itens(guia.List1))
                 ' optOrdem(1) reorders the guide by title, so Alfa (A02) comes before Beta (A01).
                 guia.optOrdem(1).Value = True
                 Assert.Equal({"A02 - Alfa", "A01 - Beta"}, Itens(guia.List1))

                 Seleciona(guia.List1, "A02 - Alfa")
                 UI.OnShown(Of f77CursoEdita)(Sub(f)
                                              Assert.Equal("Alfa", f.txDenom.Text)
                                              f.txDenom.Text = "Gama"
                                              Programa.Clica(f, "SALVA")
                                              Programa.Clica(f, "SAI")
                                          End Sub)
                 ' The handler above is registered before EDITA opens the selected course. It
                 ' checks the stored title, changes it to Gama and saves.
                 Programa.Clica(guia, "EDITA")
                 Assert.Equal({"A01 - Beta", "A02 - Gama"}, Itens(guia.List1))

                 ' With optBusca(1), the argument "Gam" is a fragment of a title, and only A02 -
                 ' Gama is expected to remain listed.
                 guia.optBusca(1).Value = True
                 guia.txArgum.Text = "Gam"
                 guia.cmdPesquisa.PerformClick()
                 Assert.Equal({"A02 - Gama"}, Itens(guia.List1))
                 Seleciona(guia.List1, "A02 - Gama")
                 Programa.Clica(guia, "IMPRIME")
                 ' IMPRIME opens the print screen, taken from Programa.Telas. optOpc(1) makes the
                 ' selection formula filter on company 001 and the selected course A02.
                 Dim imp = Programa.Telas.f76CursoImprime
                 imp.optOpc(1).Value = True
                 Programa.Clica(imp, "IMPRIME")
                 Assert.Contains("Seleção: {TRN_CURSO.crsCodEmpresa} = '001' AND {TRN_CURSO.crsCodCurso} = 'A02'", Programa.Relatorio("rtcurs"))
                 Programa.Clica(imp, "SAI")

                 ' Deleting a course also unlinks its disciplines, program, prerequisites and skills.
                 Banco.Executa("INSERT INTO TRN_CURSO_DISCIP VALUES ('001','A01','A1')")
                 Banco.Executa("INSERT INTO TRN_CURSO_PROGRAMA (cpgCodEmpresa, cpgCodCurso, cpgNroLinha) VALUES ('001','A01',1)")
                 Banco.Executa("INSERT INTO TRN_CURSO_PREREQ VALUES ('001','A01',0,'A02','A02')")
                 Banco.Executa("INSERT INTO TRN_CURSO_HABILIDADE VALUES ('001','A01','AH1',1)")
                 ' The search left only A02 listed. Seleciona throws when an item is absent, so
                 ' the step below depends on optBusca(0) bringing A01 back into the list.
                 guia.optBusca(0).Value = True
                 Seleciona(guia.List1, "A01 - Beta")
                 UI.AnswerMsgBox(DialogResult.Yes)
                 Programa.Clica(guia, "EXCLUI")
                 Assert.Equal({"A02 - Gama"}, Itens(guia.List1))
                 Assert.Equal({"A02"}, Texto("SELECT crsCodCurso FROM TRN_CURSO WHERE crsCodCurso LIKE 'A%'"))
                 ' UNION ALL gathers A01's rows from the four link tables, so any leftover in any
                 ' of them fails Assert.Empty.
                 Assert.Empty(Texto("SELECT tcdCodCurso FROM TRN_CURSO_DISCIP WHERE tcdCodCurso = 'A01' UNION ALL SELECT cpgCodCurso FROM TRN_CURSO_PROGRAMA WHERE cpgCodCurso = 'A01'" &
                                    " UNION ALL SELECT cprCodCurso FROM TRN_CURSO_PREREQ WHERE cprCodCurso = 'A01' UNION ALL SELECT chcCodCurso FROM TRN_CURSO_HABILIDADE WHERE chcCodCurso = 'A01'"))
             End Sub)
    End Sub

    <Fact>
    Public Sub CursoSemTituloRepetidoSumidoOuComEventoNaoSeGrava()
        ' antes is declared outside UI.Run so the message checks can run after it ends.
        Dim antes As Integer
        UI.Run(Sub()
                 Programa.Principal()
                 antes = UI.Messages.Count
                 LimpaCursos()
                 ' A01 already exists and an event references it. This triggers both the duplicate
                 ' refusal and the exclusion refusal below.
                 Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso) VALUES ('001','A01','Beta')")
                 Banco.Executa("INSERT INTO TRN_EVENTO (eveCodEmpresa, eveCodCurso, eveCodEvento) VALUES ('001','A01','AE1')")
                 Dim guia As f77CursoGuia = Programa.Menu("mnuCadOpc", 0)
                 UI.OnShown(Of f77CursoEdita)(Sub(f)
                                              f.txCdCurso.Text = "A01"
                                              f.txNroVagas.Text = "3"
                                              ' The first save has no title and is answered OK.
                                              ' After a title is typed, the second save hits the
                                              ' existing A01 and its error is answered Cancel. No
                                              ' answers the question on leaving.
                                              UI.AnswerMsgBox(DialogResult.OK)
                                              Programa.Clica(f, "SALVA")
                                              f.txDenom.Text = "Outro"
                                              UI.AnswerMsgBox(DialogResult.Cancel)
                                              Programa.Clica(f, "SALVA")
                                              UI.AnswerMsgBox(DialogResult.No)
                                              Programa.Clica(f, "SAI")
                                          End Sub)
                 Programa.Clica(guia, "INCLUI")

                 Seleciona(guia.List1, "A01 - Beta")
                 ' OK answers the refusal to delete a course used by an event.
                 UI.AnswerMsgBox(DialogResult.OK)
                 Programa.Clica(guia, "EXCLUI")

                 Seleciona(guia.List1, "A01 - Beta")
                 UI.OnShown(Of f77CursoEdita)(Sub(f)
                                              ' The course is deleted under the open edit screen,
                                              ' so the save below is expected to report the record
                                              ' as not registered.
                                              Banco.Executa("DELETE FROM TRN_CURSO WHERE crsCodCurso = 'A01'")
                                              f.txDenom.Text = "Sumido"
                                              UI.AnswerMsgBox(DialogResult.Cancel)
                                              Programa.Clica(f, "SALVA")
                                              UI.AnswerMsgBox(DialogResult.No)
                                              Programa.Clica(f, "SAI")
                                          End Sub)
                 Programa.Clica(guia, "EDITA")
                 Assert.Empty(Texto("SELECT crsCodCurso FROM TRN_CURSO WHERE crsCodCurso LIKE 'A%'"))
             End Sub)
        ' Only the messages of this test are kept. Index 2 is left unchecked, and indexes 3 and 4
        ' follow the order of the actions above.
        Dim vistas = UI.Messages.Skip(antes).ToList()
        Assert.Equal("Crítica | Informe a denominação.", vistas(0))
        Assert.StartsWith("Erro | Erro 15: Registro já cadastrado.", vistas(1))
        Assert.Equal("Exclusão | Exclusão não permitida: o registro é usado em Eventos.", vistas(3))
        Assert.StartsWith("Erro | Erro 45: Registro não cadastrado.", vistas(4))
    End Sub

    <Fact>
    Public Sub CursoGuardaDisciplinasProgramaPreRequisitoEHabilidade()
        UI.Run(Sub()
                 Programa.Principal()
                 LimpaCursos()
                 ' Disciplines of 2 and 3.5 hours make the total checked below 5.5, shown in pt-BR
                 ' as "5,50".
                 Banco.Executa("INSERT INTO TRN_DISCIPLINA (dcpCodEmpresa, dcpCodDisciplina, dcpTitulo, dcpCargaHoraria) VALUES ('001','A1','Disc A1',2),('001','A2','Disc A2',3.5)")
                 Banco.Executa("INSERT INTO HABILID (cadCodDetAssunto, cadDenominacao, cadCodGrupoFator, cadDenominacaoGrupo) VALUES ('AH1','Habil A1','AG','Grupo A')")
                 Banco.Executa("INSERT INTO CAD_FATOR_GRAU (CodFator, DescricaoGrau, OrdemGrau) VALUES ('AH1','Basico',1),('AH1','Avancado',2)")
                 Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso, crsTipoEstrutura) VALUES ('001','A02','Por programa',1)")
                 Dim guia As f77CursoGuia = Programa.Menu("mnuCadOpc", 0)
                 ' carga is captured inside the handler and checked after the screen closes.
                 Dim carga As String = ""
                 UI.OnShown(Of f77CursoEdita)(Sub(f)
                                              f.txCdCurso.Text = "A01"
                                              f.txDenom.Text = "Por disciplinas"
                                              Programa.Clica(f, "SALVA")
                                              ' The discipline screen's handler is registered
                                              ' before cmdDisciplinas opens it.
                                              UI.OnShown(Of f76CursoDisciplina)(Sub(d)
                                                                                Escolhe("A1")
                                                                                Programa.Clica(d, "INCLUI")
                                                                                Escolhe("A2")
                                                                                Programa.Clica(d, "INCLUI")
                                                                                Assert.Equal("5,50", d.txQHTotal.Caption)
                                                                                ' Row 2 holds A2 and row 1 holds A1. Deleting both
                                                                                ' brings the total to "0,00", and re-including A1
                                                                                ' leaves only A1, so the course's hours are expected
                                                                                ' as "2,00".
                                                                                ClicaCelula(d.Grid1, 2)
                                                                                Programa.Clica(d, "EXCLUI")
                                                                                ' With the last discipline gone the total is zero.
                                                                                ClicaCelula(d.Grid1, 1)
                                                                                Programa.Clica(d, "EXCLUI")
                                                                                Assert.Equal("0,00", d.txQHTotal.Caption)
                                                                                Escolhe("A1")
                                                                                Programa.Clica(d, "INCLUI")
                                                                                Programa.Clica(d, "SAI")
                                                                            End Sub)
                                              f.cmdDisciplinas.PerformClick()
                                              carga = f.txQH.Text
                                              ' On tab 1, cmdInclui followed by the A02 pick is
                                              ' expected to store the prerequisite "0|A02|A02":
                                              ' order 0, with A02 as both the required and the
                                              ' alternative course.
                                              f.SSTab1.Tab = 1
                                              f.cmdInclui.PerformClick()
                                              Escolhe("A02")
                                              f.cmdPlist(0).PerformClick()
                                              f.SSTab1.Tab = 2
                                              Escolhe("AH1")
                                              f.cmdPlist(3).PerformClick()
                                              ' A skill enters with grade 0; the grade list opens on the skill.
                                              ClicaNo(f.TVHabil, f.TVHabil.Nodes("%AG*AH1"))
                                              ' Grade 2 is queued before the double-click opens
                                              ' the grade list, and chcNroGrau is then expected to
                                              ' be 2.
                                              Escolhe("2")
                                              Dispara(f.TVHabil, "OnDoubleClick", EventArgs.Empty)
                                              Programa.Clica(f, "SAI")
                                          End Sub)
                 Programa.Clica(guia, "INCLUI")
                 Assert.Equal("2,00", carga)
                 Assert.Equal({"A1"}, Texto("SELECT tcdCodDisciplina FROM TRN_CURSO_DISCIP WHERE tcdCodCurso = 'A01'"))
                 Assert.Equal({"0|A02|A02"}, Texto("SELECT cprOrdem, cprCodCursoRequerido, cprCodCursoAlternativo FROM TRN_CURSO_PREREQ WHERE cprCodCurso = 'A01'"))
                 Assert.Equal({"AH1|2"}, Texto("SELECT chcCodHabilidade, chcNroGrau FROM TRN_CURSO_HABILIDADE WHERE chcCodCurso = 'A01'"))

                 Seleciona(guia.List1, "A02 - Por programa")
                 UI.OnShown(Of f77CursoEdita)(Sub(f)
                                              ' The program screen's handler is registered before
                                              ' cmdPrograma is clicked. Its text is expected in
                                              ' cpgTextoLinha1 of A02.
                                              UI.OnShown(Of f76CursoPrograma)(Sub(p)
                                                                              p.txPrograma.Text = "Conteúdo do A02"
                                                                              Programa.Clica(p, "SALVA")
                                                                              Programa.Clica(p, "SAI")
                                                                          End Sub)
                                              f.cmdPrograma.PerformClick()
                                              Programa.Clica(f, "SAI")
                                          End Sub)
                 Programa.Clica(guia, "EDITA")
                 Assert.Equal({"Conteúdo do A02"}, Texto("SELECT cpgTextoLinha1 FROM TRN_CURSO_PROGRAMA WHERE cpgCodCurso = 'A02'"))
             End Sub)
    End Sub

    <Fact>
    Public Sub CursoExternoVemDoPortfolioDoFornecedor()
        UI.Run(Sub()
                 Programa.Principal()
                 Fornecedores()
                 ' With CustomID set to "CST0139", INCLUI is expected to open f77CursoEditaDP.
                 ' Finally clears it so later tests get the other edit screen.
                 CR77LibLogin.HSIS.CustomID = "CST0139"
                 Try
                     Dim guia As f77CursoGuia = Programa.Menu("mnuCadOpc", 0)
                     UI.OnShown(Of f77CursoEditaDP)(Sub(f)
                                                    f.txCdCurso.Text = "A03"
                                                    f.optTipo(1).Value = True
                                                    ' Supplier AF1 is picked through cmdPlist(8) and its
                                                    ' portfolio course AP1 through cmdPlist(9). The
                                                    ' course's title and 12 hours are expected to come
                                                    ' from the portfolio row.
                                                    Escolhe("AF1")
                                                    f.cmdPlist(8).PerformClick()
                                                    Escolhe("AP1")
                                                    f.cmdPlist(9).PerformClick()
                                                    Programa.Clica(f, "SALVA")
                                                    Programa.Clica(f, "SAI")
                                                End Sub)
                     Programa.Clica(guia, "INCLUI")
                 Finally
                     CR77LibLogin.HSIS.CustomID = ""
                 End Try
                 Assert.Equal({"Do portfolio|1|12"}, Texto("SELECT crsTituloCurso, crsInterno, crsCargaHoraria FROM TRN_CURSO WHERE crsCodCurso = 'A03'"))
                 Assert.Equal({"AF1|AP1"}, Texto("SELECT creCodPrestador, creCodCursoExterno FROM TRN_CURSO_EXTERNO WHERE creCodCurso = 'A03'"))
             End Sub)
    End Sub

    <Fact>
    Public Sub OutroFornecedorDescartaOCursoDoPortfolio()
        UI.Run(Sub()
                 Programa.Principal()
                 Fornecedores()
                 Programa.ComoCliente("CST0139", Sub()
                                                     Dim guia As f77CursoGuia = Programa.Menu("mnuCadOpc", 0)
                                                     UI.OnShown(Of f77CursoEditaDP)(Sub(f)
                                                                                    f.txCdCurso.Text = "A04"
                                                                                    f.optTipo(1).Value = True
                                                                                    Programa.Escolhe("AF1")
                                                                                    f.cmdPlist(8).PerformClick()
                                                                                    Programa.Escolhe("AP1")
                                                                                    f.cmdPlist(9).PerformClick()
                                                                                    ' Choosing AF2 after the portfolio course is
                                                                                    ' expected to drop AP1, so the stored external row
                                                                                    ' holds AF2 and no course code.
                                                                                    Programa.Escolhe("AF2")
                                                                                    f.cmdPlist(8).PerformClick()
                                                                                    f.txDenom.Text = "Digitado"
                                                                                    Programa.Clica(f, "SALVA")
                                                                                    Programa.Clica(f, "SAI")
                                                                                End Sub)
                                                     Programa.Clica(guia, "INCLUI")
                                                 End Sub)
                 ' Texto turns DBNull into an empty string, so "AF2|" accepts either NULL or an
                 ' empty code.
                 Assert.Equal({"AF2|"}, Texto("SELECT creCodPrestador, creCodCursoExterno FROM TRN_CURSO_EXTERNO WHERE creCodCurso = 'A04'"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PickListCanceladoNaoMudaOCursoDP()
        ' campos is filled inside the handler and checked after UI.Run ends.
        Dim campos As String() = Nothing
        UI.Run(Sub()
                 Programa.Principal()
                 Banco.Executa("DELETE FROM NIVELCUR WHERE cadCodDetAssunto LIKE 'A%'")
                 Banco.Executa("INSERT INTO NIVELCUR (cadCodDetAssunto, cadDenominacao) VALUES ('AN1','Nivel A')")
                 Programa.ComoCliente("CST0139", Sub()
                                                     Dim guia As f77CursoGuia = Programa.Menu("mnuCadOpc", 0)
                                                     UI.OnShown(Of f77CursoEditaDP)(Sub(f)
                                                                                    Escolhe("AN1")
                                                                                    f.cmdPlist(1).PerformClick()
                                                                                    ' The next pick list is cancelled through its
                                                                                    ' Cancela button before cmdPlist(2) opens it. txArea
                                                                                    ' stays empty while txCateg keeps AN1.
                                                                                    UI.OnShown(Of CRPLst80.PLLista)(Sub(d) d.Cancela.PerformClick())
                                                                                    f.cmdPlist(2).PerformClick()
                                                                                    campos = {f.txCateg.Text, f.txArea.Text}
                                                                                    ' No answers the question on leaving, so the unsaved
                                                                                    ' course is not stored.
                                                                                    UI.AnswerMsgBox(DialogResult.No)
                                                                                    Programa.Clica(f, "SAI")
                                                                                End Sub)
                                                     Programa.Clica(guia, "INCLUI")
                                                 End Sub)
             End Sub)
        Assert.Equal({"AN1", ""}, campos)
    End Sub

    <Fact>
    Public Sub HabilidadeDoCursoDPSoSaiComDireitoDeExclusao()
        Dim antes As Integer
        UI.Run(Sub()
                 Programa.Principal()
                 LimpaCursos()
                 Banco.Executa("INSERT INTO HABILID (cadCodDetAssunto, cadDenominacao, cadCodGrupoFator, cadDenominacaoGrupo) VALUES ('AH1','Habil A1','AG','Grupo A')")
                 Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso) VALUES ('001','A05','Com habilidade')")
                 Banco.Executa("INSERT INTO TRN_CURSO_HABILIDADE VALUES ('001','A05','AH1',1)")
                 Programa.ComoCliente("CST0139", Sub()
                                                     Dim guia As f77CursoGuia = Programa.Menu("mnuCadOpc", 0)
                                                     Seleciona(guia.List1, "A05 - Com habilidade")
                                                     UI.OnShown(Of f77CursoEditaDP)(Sub(f)
                                                                                    f.SSTab1.Tab = 2
                                                                                    ClicaNo(f.TVHabil, f.TVHabil.Nodes("%AG*AH1"))
                                                                                    ' A user who may include but not delete.
                                                                                    Dim priv = T_TRN.T_Priv.CadCurso
                                                                                    T_TRN.T_Priv.CadCurso = "SSNS" : CR77LibLogin.HSIS.UsrNivel = 1
                                                                                    Try
                                                                                        antes = UI.Messages.Count
                                                                                        ' Yes is queued for a confirmation, and antes marks
                                                                                        ' where the privilege message is expected.
                                                                                        UI.AnswerMsgBox(DialogResult.Yes)
                                                                                        f.cmdExcHab.PerformClick()
                                                                                    Finally
                                                                                        ' Finally restores the privilege string and sets the
                                                                                        ' level back to 0, whatever the check did.
                                                                                        T_TRN.T_Priv.CadCurso = priv : CR77LibLogin.HSIS.UsrNivel = 0
                                                                                    End Try
                                                                                    Programa.Clica(f, "SAI")
                                                                                End Sub)
                                                     Programa.Clica(guia, "EDITA")
                                                 End Sub)
                 ' The skill is expected to stay linked because the deletion was refused.
                 Assert.Equal({"AH1"}, Texto("SELECT chcCodHabilidade FROM TRN_CURSO_HABILIDADE WHERE chcCodCurso = 'A05'"))
             End Sub)
        Assert.Equal("Privilégio | Usuário sem privilégio para esta operação.", UI.Messages(antes))
    End Sub

    <Fact>
    Public Sub GruposDeCursosOrdenadosEditadosVinculadosEExcluidos()
        Dim antes As Integer
        UI.Run(Sub()
                 Programa.Principal()
                 antes = UI.Messages.Count
                 LimpaCursos()
                 Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso) VALUES ('001','A01','Curso A01'),('001','A02','Curso A02')")
                 Dim guia As f77CursoGuia = Programa.Menu("mnuCadOpc", 0)
                 UI.OnShown(Of f77CursoGrupo)(Sub(g)
                                              ' AG2 is titled Alfa and AG1 Zeta. The grid lists
                                              ' AG1 then AG2 by code, and ORDNOME reverses them by
                                              ' name.
                                              For Each c In {"AG2", "AG1"}
                                                  Programa.Clica(g, "INCLUI")
                                                  g.txCodCursoGrupo.Text = c
                                                  g.txDenomCursoGrupo.Text = If(c = "AG1", "Zeta", "Alfa")
                                                  Programa.Clica(g, "SALVA")
                                              Next
                                              Assert.Equal({"AG1", "AG2"}, Coluna(g.grArea))
                                              Programa.Clica(g, "ORDNOME")
                                              Assert.Equal({"AG2", "AG1"}, Coluna(g.grArea))
                                              ' In name order row 2 is AG1. It is renamed "Zeta
                                              ' 2", which keeps it after Alfa, then linked to A01
                                              ' through the link screen.
                                              ClicaCelula(g.grArea, 2)
                                              Programa.Clica(g, "EDITA")
                                              g.txDenomCursoGrupo.Text = "Zeta 2"
                                              Programa.Clica(g, "SALVA")
                                              ClicaCelula(g.grArea, 2)
                                              UI.OnShown(Of f77CursoGrupoVinc)(Sub(v)
                                                                               Assert.Equal({"A01 - Curso A01", "A02 - Curso A02"}, Itens(v.lstNaoVinc))
                                                                               Seleciona(v.lstNaoVinc, "A01 - Curso A01")
                                                                               v.cmdVincula.PerformClick()
                                                                               Programa.Clica(v, "SALVA")
                                                                               Programa.Clica(v, "SAI")
                                                                           End Sub)
                                              g.cmdVcCursos.PerformClick()
                                              ' A group with linked courses is kept; the other one goes.
                                              ClicaCelula(g.grArea, 2)
                                              UI.AnswerMsgBox(DialogResult.OK)
                                              Programa.Clica(g, "EXCLUI")
                                              ClicaCelula(g.grArea, 1)
                                              UI.AnswerMsgBox(DialogResult.Yes)
                                              Programa.Clica(g, "EXCLUI")
                                              Assert.Equal({"AG1"}, Coluna(g.grArea))
                                              Programa.Clica(g, "SAI")
                                          End Sub)
                 guia.cmdGrupoCursos.PerformClick()
                 Assert.Equal({"AG1|Zeta 2"}, Texto("SELECT CodCursoGrupo, Denominacao FROM TRN_CURSO_GRUPO WHERE CodCursoGrupo LIKE 'A%'"))
                 Assert.Equal({"AG1|A01"}, Texto("SELECT CodCursoGrupo, CodCurso FROM TRN_CURSO_GRUPO_VINC WHERE CodCursoGrupo LIKE 'A%'"))
                 ' The guide lists the courses of the group picked.
                 Escolhe("AG1")
                 guia.cmdPList(1).PerformClick()
                 Assert.Equal({"A01 - Curso A01"}, Itens(guia.List1))
             End Sub)
        Assert.Equal("Exclusão | Exclusão não permitida: o registro é usado em Vínculo. Grupo de Cursos.", UI.Messages(antes))
    End Sub

    ' ---- Disciplinas (f76Disciplinas, f76DisciplinaInstrutor, f76DisciplinaImprime) ----

    <Fact>
    Public Sub DisciplinasMontaArvoreEBarraDaTela()
        Dim antes As Integer
        UI.Run(Sub()
                 Programa.Principal()
                 antes = UI.Messages.Count
                 LimpaCursos()
                 Banco.Executa("INSERT INTO TRN_DISCIPLINA (dcpCodEmpresa, dcpCodDisciplina, dcpTitulo) VALUES ('001','A2','Segunda'),('001','A1','Primeira')")
                 Dim d As f76Disciplinas = Programa.Menu("mnuCadOpc", 1)
                 ' Of the six buttons, only INCLUI and IMPRIME are expected to be enabled before a
                 ' discipline is picked.
                 Assert.Equal({"INCLUI", "IMPRIME"}, {"INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "IMPRIME"}.Where(Function(k) Programa.Botao(d, k).Enabled))
                 Assert.Equal("Disciplinas Existentes", d.TWDiscip.Nodes(1).Text)
                 ' The node count is expected to equal one plus the number of disciplines of
                 ' company 001.
                 Assert.Equal(1 + CInt(Banco.Valor("SELECT COUNT(*) FROM TRN_DISCIPLINA WHERE dcpCodEmpresa = '001'")), d.TWDiscip.Nodes.Count)
                 ' A2 is inserted first, yet the children are expected in code order, A1 before
                 ' A2.
                 Assert.Equal({"A1 - Primeira", "A2 - Segunda"}, d.TWDiscip.Nodes(1).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).Where(Function(t) t.StartsWith("A")))

                 Programa.Clica(d, "INCLUI")
                 Assert.Equal("<Inclusão>", d.frDisciplinas.Caption)
                 Assert.True(d.txCdDisc.Enabled)
                 d.txDenom.Text = "Sem código"
                 UI.AnswerMsgBox(DialogResult.OK)
                 ' The save without a code is refused with OK. CANCELA then leaves inclusion, and
                 ' the count of test disciplines stays 2.
                 Programa.Clica(d, "SALVA")
                 Programa.Clica(d, "CANCELA")
                 Assert.Equal(2, CInt(Banco.Valor("SELECT COUNT(*) FROM TRN_DISCIPLINA WHERE dcpCodDisciplina LIKE 'A%'")))

                 ' The node key is "D" plus the code. Picking it sets T_TRN.T_dcpCodDiscip and
                 ' enables EDITA, EXCLUI and IMPRIME.
                 ClicaNo(d.TWDiscip, d.TWDiscip.Nodes("DA2"))
                 Assert.Equal("A2", T_TRN.T_dcpCodDiscip)
                 Assert.Equal({"EDITA", "EXCLUI", "IMPRIME"}, {"INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "IMPRIME"}.Where(Function(k) Programa.Botao(d, k).Enabled))
                 Programa.Clica(d, "EDITA")
                 Assert.Equal("Segunda", d.txDenom.Text)
             End Sub)
        Assert.Equal("Crítica | Informe o código da disciplina.", UI.Messages(antes))
    End Sub

    <Fact>
    Public Sub DisciplinasComInstrutoresSaoEditadasImpressasEExcluidas()
        Dim antes As Integer
        UI.Run(Sub()
                 Programa.Principal()
                 antes = UI.Messages.Count
                 LimpaCursos()
                 Banco.Executa("INSERT INTO TRN_INSTRUTOR (itrCodEmpresa, itrCodInstrutor, itrNome, itrOrigem) VALUES ('001','AI1','Ana',1)")
                 ' This link puts A9 in a course, so its deletion below is refused.
                 Banco.Executa("INSERT INTO TRN_CURSO_DISCIP VALUES ('001','A01','A9')")
                 Dim d As f76Disciplinas = Programa.Menu("mnuCadOpc", 1)
                 For Each c In {"A2", "A1", "A9"}
                     Programa.Clica(d, "INCLUI")
                     d.txCdDisc.Text = c
                     d.txDenom.Text = "Disciplina " & c
                     ' "2,5" is typed in pt-BR format. It is shown back as "2,50" and stored as
                     ' 2.5, which the CAST AS CHAR check reads.
                     d.txQH.Text = "2,5"
                     Programa.Clica(d, "SALVA")
                 Next
                 ClicaNo(d.TWDiscip, d.TWDiscip.Nodes("DA1"))
                 Programa.Clica(d, "EDITA")
                 Assert.Equal("2,50", d.txQH.Text)
                 d.txDenom.Text = "Alterada"
                 ' The instructor screen's handler is registered before cmdInstrut opens it. It
                 ' includes, deletes and includes AI1 again, so one link is expected in
                 ' TRN_DISC_INSTRUTOR.
                 UI.OnShown(Of f76DisciplinaInstrutor)(Sub(t)
                                                       Escolhe("AI1")
                                                       Programa.Clica(t, "INCLUI")
                                                       Assert.Equal({"AI1"}, Coluna(t.Grid1))
                                                       ClicaCelula(t.Grid1, 1)
                                                       UI.AnswerMsgBox(DialogResult.Yes)
                                                       Programa.Clica(t, "EXCLUI")
                                                       Assert.Empty(Coluna(t.Grid1))
                                                       Escolhe("AI1")
                                                       Programa.Clica(t, "INCLUI")
                                                       Programa.Clica(t, "SAI")
                                                   End Sub)
                 d.cmdInstrut.PerformClick()
                 Programa.Clica(d, "SALVA")

                 ClicaNo(d.TWDiscip, d.TWDiscip.Nodes("DA1"))
                 Programa.Clica(d, "IMPRIME")
                 Dim imp = Programa.Telas.f76DisciplinaImprime
                 imp.optOpc(1).Value = True
                 Programa.Clica(imp, "IMPRIME")
                 Dim rel = Programa.Relatorio("rtdisc")
                 Assert.Contains("Seleção: {TRN_DISCIPLINA.dcpCodEmpresa} = '001' AND {TRN_DISCIPLINA.dcpCodDisciplina} = 'A1'", rel)
                 Assert.Contains("NomEmpr= 'Empresa Exemplo'", rel)
                 Programa.Clica(imp, "SAI")

                 ' A discipline of a course is kept; an unused one goes.
                 ClicaNo(d.TWDiscip, d.TWDiscip.Nodes("DA9"))
                 ' A9 belongs to a course, so its refusal is answered OK. A2 is unused, so it is
                 ' confirmed with Yes and deleted.
                 UI.AnswerMsgBox(DialogResult.OK)
                 Programa.Clica(d, "EXCLUI")
                 ClicaNo(d.TWDiscip, d.TWDiscip.Nodes("DA2"))
                 UI.AnswerMsgBox(DialogResult.Yes)
                 Programa.Clica(d, "EXCLUI")
                 Assert.Equal({"A1|Alterada|2.5", "A9|Disciplina A9|2.5"}, Texto("SELECT dcpCodDisciplina, dcpTitulo, CAST(dcpCargaHoraria AS CHAR) FROM TRN_DISCIPLINA WHERE dcpCodDisciplina LIKE 'A%' ORDER BY 1"))
                 Assert.Equal({"A1|AI1"}, Texto("SELECT tidCodDisciplina, tidCodInstrutor FROM TRN_DISC_INSTRUTOR WHERE tidCodDisciplina LIKE 'A%'"))
             End Sub)
        ' The refusal for A9 is expected one message after antes.
        Assert.Equal("Exclusão | Exclusão não permitida: o registro é usado em Cursos.", UI.Messages(antes + 1))
    End Sub

    ' ---- Instrutores (fInstrutorGuia, fInstrutorEdita, fInstrutorDados) ----

    <Fact>
    Public Sub InstrutoresInternoEExternoSaoListadosEditadosEExcluidos()
        Dim antes As Integer
        UI.Run(Sub()
                 Programa.Principal()
                 antes = UI.Messages.Count
                 LimpaInstrutores()
                 Dim g As fInstrutorGuia = Programa.Menu("mnuCadOpc", 2)
                 UI.OnShown(Of fInstrutorEdita)(Sub(f)
                                                f.txCdInstr.Text = "AI1"
                                                ' Matricula 7101 selects the person that
                                                ' LimpaInstrutores creates. The stored name "Pessoa
                                                ' A", branch and company come from that person's
                                                ' rows.
                                                Matricula(f, "7101")
                                                f.txValorHora.Text = "50"
                                                Escolhe("AC1")
                                                f.cmdPlist.PerformClick()
                                                Programa.Clica(f, "SALVA")
                                                Programa.Clica(f, "SAI")
                                            End Sub)
                 Programa.Clica(g, "INCLUI")
                 UI.OnShown(Of fInstrutorEdita)(Sub(f)
                                                f.txCdInstr.Text = "AI2"
                                                ' optOrigInstr(1) makes the instructor external, so
                                                ' its name and e-mail are typed instead of coming
                                                ' from a person.
                                                f.optOrigInstr(1).Value = True
                                                f.txNome.Text = "Beto"
                                                f.txEMail.Text = "beto@a"
                                                Programa.Clica(f, "SALVA")
                                                Programa.Clica(f, "SAI")
                                            End Sub)
                 Programa.Clica(g, "INCLUI")
                 ' Traced: AI1 has origin 0, rate 50, company 001, branch 1, person and
                 ' registration 7101, and concept AC1. AI2 has origin 1, zeros and empty company
                 ' and concept.
                 Assert.Equal({"AI1|Pessoa A|0|50|001|1|7101|7101|AC1", "AI2|Beto|1|0||0|0|0|"},
                              Texto("SELECT itrCodInstrutor, itrNome, itrOrigem, itrValorHoraAula, itrCodEmpOrigem, itrNroFilialOrigem, itrCodPessoa, itrNroMatricula, itrConceito FROM TRN_INSTRUTOR WHERE itrCodInstrutor LIKE 'A%' ORDER BY 1"))
                 ' The grid is expected to show origin 0 as Interno and origin 1 as Externo.
                 Assert.Equal({"AI1|Pessoa A|Interno", "AI2|Beto|Externo"}, Linhas(g.Grid1))

                 ' The details screen saves its fields; the editor then shows and keeps them.
                 ClicaCelula(g.Grid1, Coluna(g.Grid1).IndexOf("AI2") + 1)
                 UI.OnShown(Of fInstrutorEdita)(Sub(f)
                                                ' The details screen's handler is registered before
                                                ' cmdDadosInstr. The e-mail saved there is expected
                                                ' back in the editor and in the database.
                                                UI.OnShown(Of fInstrutorDados)(Sub(dd)
                                                                               dd.txEMail.Text = "novo@a"
                                                                               Programa.Clica(dd, "SALVA")
                                                                               Programa.Clica(dd, "SAI")
                                                                           End Sub)
                                                f.cmdDadosInstr.PerformClick()
                                                Assert.Equal("novo@a", f.txEMail.Text)
                                                f.txValorHora.Text = "70"
                                                Programa.Clica(f, "SALVA")
                                                Programa.Clica(f, "SAI")
                                            End Sub)
                 Programa.Clica(g, "EDITA")
                 Assert.Equal({"70|novo@a"}, Texto("SELECT itrValorHoraAula, itrEndEMail FROM TRN_INSTRUTOR WHERE itrCodInstrutor = 'AI2'"))

                 ' An instructor of a discipline is kept; the other one goes.
                 Banco.Executa("INSERT INTO TRN_DISC_INSTRUTOR VALUES ('001','A1','AI1')")
                 ClicaCelula(g.Grid1, Coluna(g.Grid1).IndexOf("AI1") + 1)
                 UI.AnswerMsgBox(DialogResult.OK)
                 Programa.Clica(g, "EXCLUI")
                 ClicaCelula(g.Grid1, Coluna(g.Grid1).IndexOf("AI2") + 1)
                 UI.AnswerMsgBox(DialogResult.Yes)
                 Programa.Clica(g, "EXCLUI")
                 ' Coluna is filtered to the "A" codes because the grid may also list instructors
                 ' of other data.
                 Assert.Equal({"AI1"}, Coluna(g.Grid1).Where(Function(c) c.StartsWith("A")))
                 Assert.Equal({"AI1"}, Texto("SELECT itrCodInstrutor FROM TRN_INSTRUTOR WHERE itrCodInstrutor LIKE 'A%'"))
             End Sub)
        Assert.Equal("Exclusão | Exclusão não permitida: o instrutor está cadastrado em Disciplinas.", UI.Messages(antes))
    End Sub

    <Fact>
    Public Sub InstrutorSemPessoaOuComCodigoRepetidoNaoSeGrava()
        Dim antes As Integer
        UI.Run(Sub()
                 Programa.Principal()
                 antes = UI.Messages.Count
                 LimpaInstrutores()
                 ' AI2 already exists, so a later save under that code is expected to be refused
                 ' as already registered.
                 Banco.Executa("INSERT INTO TRN_INSTRUTOR (itrCodEmpresa, itrCodInstrutor, itrNome, itrOrigem) VALUES ('001','AI2','Beto',1)")
                 Dim g As fInstrutorGuia = Programa.Menu("mnuCadOpc", 2)
                 UI.OnShown(Of fInstrutorEdita)(Sub(f)
                                                f.txCdInstr.Text = "AI1"
                                                Matricula(f, "7101")
                                                ' 7199 has no person row, so "Pessoa não
                                                ' encontrada." is expected first, and AI1 is not
                                                ' stored.
                                                Matricula(f, "7199")
                                                UI.AnswerMsgBox(DialogResult.OK)
                                                Programa.Clica(f, "SALVA")
                                                ' Switching to the existing code AI2 as an external
                                                ' instructor makes the save report "Registro já
                                                ' cadastrado.". No answers the question on leaving.
                                                f.txCdInstr.Text = "AI2"
                                                f.optOrigInstr(1).Value = True
                                                f.txNome.Text = "Outro"
                                                UI.AnswerMsgBox(DialogResult.OK)
                                                Programa.Clica(f, "SALVA")
                                                UI.AnswerMsgBox(DialogResult.No)
                                                Programa.Clica(f, "SAI")
                                            End Sub)
                 Programa.Clica(g, "INCLUI")
                 Assert.Equal({"AI2|Beto"}, Texto("SELECT itrCodInstrutor, itrNome FROM TRN_INSTRUTOR WHERE itrCodInstrutor LIKE 'A%'"))
             End Sub)
        Assert.Equal({"Crítica | Pessoa não encontrada.", "Salva | Registro já cadastrado."}, UI.Messages.Skip(antes).Take(2))
    End Sub

    ' ---- helpers ----

    Private Shared Sub LimpaCursos()
        ' Each statement matches only codes starting with "A". This also clears events,
        ' instructors and skills of earlier runs, so the fixed codes can be inserted again without
        ' duplicates.
        For Each comando In {"DELETE FROM TRN_CURSO WHERE crsCodCurso LIKE 'A%'", "DELETE FROM TRN_CURSO_DISCIP WHERE tcdCodCurso LIKE 'A%' OR tcdCodDisciplina LIKE 'A%'",
                         "DELETE FROM TRN_CURSO_PROGRAMA WHERE cpgCodCurso LIKE 'A%'", "DELETE FROM TRN_CURSO_PREREQ WHERE cprCodCurso LIKE 'A%'",
                         "DELETE FROM TRN_CURSO_HABILIDADE WHERE chcCodCurso LIKE 'A%'", "DELETE FROM TRN_CURSO_EXTERNO WHERE creCodCurso LIKE 'A%'",
                         "DELETE FROM TRN_CURSO_GRUPO WHERE CodCursoGrupo LIKE 'A%'", "DELETE FROM TRN_CURSO_GRUPO_VINC WHERE CodCursoGrupo LIKE 'A%'",
                         "DELETE FROM TRN_EVENTO WHERE eveCodCurso LIKE 'A%'", "DELETE FROM TRN_DISCIPLINA WHERE dcpCodDisciplina LIKE 'A%'",
                         "DELETE FROM TRN_DISC_INSTRUTOR WHERE tidCodDisciplina LIKE 'A%'", "DELETE FROM TRN_INSTRUTOR WHERE itrCodInstrutor LIKE 'A%'",
                         "DELETE FROM HABILID WHERE cadCodDetAssunto LIKE 'A%'", "DELETE FROM CAD_FATOR_GRAU WHERE CodFator LIKE 'A%'"}
            Banco.Executa(comando)
        Next
    End Sub

    ''' <summary>No test courses; suppliers AF1, with course AP1 in its portfolio, and AF2.</summary>
    Private Shared Sub Fornecedores()
        LimpaCursos()
        Banco.Executa("DELETE FROM TRN_FORNECEDOR WHERE frnCodPrestador LIKE 'A%'")
        Banco.Executa("DELETE FROM TRN_FORNECEDOR_PORTFOLIO WHERE prtCodPrestador LIKE 'A%'")
        ' AF1 gets portfolio course AP1 with 12 hours. AF2 has no portfolio, which the test that
        ' switches suppliers relies on.
        Banco.Executa("INSERT INTO TRN_FORNECEDOR (frnCodEmpresa, frnCodPrestador, frnRazaoSocial) VALUES ('001','AF1','Fornecedor A'),('001','AF2','Fornecedor B')")
        Banco.Executa("INSERT INTO TRN_FORNECEDOR_PORTFOLIO (prtCodEmpresa, prtCodPrestador, prtCodCurso, prtTituloCurso, prtCargaHoraria) VALUES ('001','AF1','AP1','Do portfolio',12)")
    End Sub

    ''' <summary>Instructors and the person 7101 (registration 7101) they may be.</summary>
    Private Shared Sub LimpaInstrutores()
        For Each comando In {"DELETE FROM TRN_INSTRUTOR WHERE itrCodInstrutor LIKE 'A%'", "DELETE FROM TRN_DISC_INSTRUTOR WHERE tidCodInstrutor LIKE 'A%'",
                         "DELETE FROM TRN_CONCEITO WHERE conCodConceito LIKE 'A%'", "DELETE FROM PESSOA_PESS WHERE pesCodPessoa = 7101",
                         "DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa = 7101", "DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa = 7101"}
            Banco.Executa(comando)
        Next
        ' Person 7101 has registration 7101, branch 1 and lotação 'AL'. The external registration
        ' row is for company 001, and concept AC1 is the one the internal instructor picks.
        Banco.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesMatrExterna, pesNomeExtenso, pesNroFilial) VALUES (7101, 7101, 'Pessoa A', 1)")
        Banco.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao) VALUES (7101, 'AL')")
        Banco.Executa("INSERT INTO MATRICULA_EXTERNA (mteCandidato, mteCodEmpresa, mteCodPessoa, mteNomeExtenso, mteNroFilial, mteNroMatrExterno) VALUES (0, '001', 7101, 'Pessoa A', 1, 7101)")
        Banco.Executa("INSERT INTO TRN_CONCEITO (conCodConceito, conCategoria, conDenominacao) VALUES ('AC1', 0, 'Conceito A')")
    End Sub

    ''' <summary>The rows of a query, each as its values joined by "|".</summary>
    Private Shared Function Texto(ByVal consulta As String) As List(Of String)
        ' Invariant culture writes decimals with a dot, as in "2.5", and DBNull becomes an empty
        ' string.
        Return Banco.Linhas(consulta).Select(Function(r) String.Join("|", r.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))).ToList()
    End Function

    ''' <summary>The test's items of a list box (those starting with "A").</summary>
    Private Shared Function Itens(ByVal lista As VBLibrary.VB6ListBox) As List(Of String)
        ' Only items starting with "A" are kept, so entries of other data do not disturb the
        ' comparisons.
        Return Enumerable.Range(0, lista.ListCount).Select(Function(i) lista.List(i)).Where(Function(t) t.StartsWith("A")).ToList()
    End Function

    ''' <summary>Picks an item of a list box, as a click does.</summary>
    Private Shared Sub Seleciona(ByVal lista As VBLibrary.VB6ListBox, ByVal item As String)
        ' The index of the exact text is assigned to ListIndex. First throws when the item is not
        ' listed.
        lista.ListIndex = Enumerable.Range(0, lista.ListCount).First(Function(i) lista.List(i) = item)
    End Sub

    ''' <summary>The filled cells of a grid's first column, below its header.</summary>
    Private Shared Function Coluna(ByVal grade As VBLibrary.VB6MSFlexGrid) As List(Of String)
        ' Cells are read from row 1 onward, and empty ones are dropped.
        Return Enumerable.Range(1, grade.Rows - 1).Select(Function(r) Celula(grade, r, 0)).Where(Function(t) t <> "").ToList()
    End Function

    ''' <summary>The test's rows of a grid (code starting with "A"), their cells joined by "|".</summary>
    Private Shared Function Linhas(ByVal grade As VBLibrary.VB6MSFlexGrid) As List(Of String)
        ' Rows are kept when their first cell starts with "A". Every column of those rows is then
        ' joined with "|".
        Return Enumerable.Range(1, grade.Rows - 1).Where(Function(r) Celula(grade, r, 0).StartsWith("A")).
            Select(Function(r) String.Join("|", Enumerable.Range(0, grade.Cols).Select(Function(c) Celula(grade, r, c)))).ToList()
    End Function

    ''' <summary>Clicks a grid row's first cell.</summary>
    Private Shared Sub ClicaCelula(ByVal grade As VBLibrary.VB6MSFlexGrid, ByVal linha As Integer)
        grade.Row = linha
        grade.Col = 0
        Dispara(grade, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Clicks a tree node's label with the mouse.</summary>
    Private Shared Sub ClicaNo(ByVal arvore As TreeView, ByVal no As TreeNode)
        ' The click point is 4 pixels inside the top-left corner of the node's bounds.
        Dispara(arvore, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(no, MouseButtons.Left, 1, no.Bounds.X + 4, no.Bounds.Y + 4))
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as the user's action does.</summary>
    Private Shared Sub Dispara(ByVal c As Control, ByVal metodo As String, ByVal ParamArray args() As Object)
        ' GetMethod with NonPublic and Instance also finds protected On... methods inherited from
        ' base classes such as Control and TreeView.
        c.GetType().GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, args)
    End Sub

    ''' <summary>Types a registration number in the editor's person selector and presses Enter.</summary>
    Private Shared Sub Matricula(ByVal f As fInstrutorEdita, ByVal numero As String)
        ' Controls.Find searches the selector's nested controls, and (0) takes the first box
        ' found. It throws when none exists.
        Dim caixa = f.CRMATR1.Controls.Find("txMatricula", True)(0)
        caixa.Text = numero
        ' Enter is sent through OnKeyDown after the number is typed.
        Dispara(caixa, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Chooses the row with this code in the next pick list.</summary>
    Private Shared Sub Escolhe(ByVal codigo As String)
        UI.OnShown(Of CRPLst80.PLLista)(Sub(d)
                                        ' The item is matched on its Text. First throws when the
                                        ' code is missing, then the list's Seleciona button is
                                        ' clicked.
                                        d.Lista.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = codigo).Selected = True
                                        d.Seleciona.PerformClick()
                                    End Sub)
    End Sub
End Class
