Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>Treinamentos › Agenda de Treinamentos: the events of a course with their dates,
''' resources, values and instructors, and the agenda's print.</summary>
Public Class AgendaTests
    ' A user's click (or double click) on row linha of a grid.
    Private Shared Sub Clique(ByVal grade As VBLibrary.VB6MSFlexGrid, ByVal linha As Integer, Optional ByVal duplo As Boolean = False)
        ' Focus is moved to the grid before the click, as a user's click would do, so the Leave
        ' and validation handling of whatever control had the focus runs first; Agenda depends on
        ' this after the course code field.
        grade.FindForm().ActiveControl = grade
        ' Row picks the line the handlers will read; Col goes back to 0 because Linhas and LinhaDe
        ' leave the grid on whatever column they read last.
        grade.Row = linha : grade.Col = 0
        ' GetMethod with NonPublic and Instance finds the protected OnClick or OnDoubleClick that
        ' the grid's runtime type inherits, and invoking it with empty arguments runs the form's
        ' Click or DblClick handlers with no mouse input at all.
        grade.GetType().GetMethod(If(duplo, "OnDoubleClick", "OnClick"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grade, {EventArgs.Empty})
        UI.Pump()
    End Sub

    ' The rows of a grid after the header, down to the first blank code, columns joined by "|".
    Private Shared Function Linhas(ByVal grade As VBLibrary.VB6MSFlexGrid, ByVal ParamArray cols() As Integer) As List(Of String)
        Dim r As New List(Of String)
        ' Row 0 is the header, so reading starts at 1; the loop stops at the first row whose
        ' column 0 is blank, which leaves out the empty rows the tests click to get the toolbar
        ' back.
        For i = 1 To grade.Rows - 1
            grade.Row = i : grade.Col = 0
            If grade.Text = "" Then Exit For
            ' String.Join enumerates the Select at once, so each lambda sets Col and reads Text
            ' while Row still points at row i; with cols 0, 1 and 4 a row gives, for example,
            ' "GE1|Turma GE1|Desabilitado".
            r.Add(String.Join("|", cols.Select(Function(c)
                                                   grade.Col = c
                                                   Return grade.Text
                                               End Function)))
        Next
        ' The grid is left on the last row and column read, so any caller that clicks afterwards
        ' sets Row and Col again.
        Return r
    End Function

    Private Shared Function Texto(ByVal sql As String, ParamArray valores() As Object) As String()
        ' Each result row is joined with "|", so ('GE1', 'Turma da manhã', 'GL1', 1) becomes
        ' "GE1|Turma da manhã|GL1|1"; a query with no rows gives an empty array, which
        ' Assert.Empty checks.
        Return Banco.Linhas(sql, valores).Select(Function(l) String.Join("|", l)).ToArray()
    End Function

    ' A course G1 and a place GL1 for 20, with nothing of an earlier run.
    Private Shared Sub Curso()
        ' Each string ends with the table's code column, so appending " LIKE 'G%'" completes the
        ' statement, e.g. DELETE FROM TRN_EVENTO WHERE eveCodCurso LIKE 'G%'; every code this
        ' class creates starts with G, so leftovers from a run that stopped halfway are removed
        ' too.
        For Each t In {"TRN_CURSO WHERE crsCodCurso", "TRN_EVENTO WHERE eveCodCurso", "TRN_EVENTO_DATA WHERE edtCodCurso", "TRN_EVENTO_INSTRUTOR WHERE ievCodCurso", "TRN_EVENTO_PARTICIP WHERE evpCodCurso", "TRN_EVENTO_RECURSO WHERE ercCodCurso", "TRN_CUSTO_EVENTO WHERE tceCodCurso", "TRN_LOCAL WHERE locCodLocal", "TRN_HIST_TREINAMENTO WHERE htrCodCurso"}
            Banco.Executa("DELETE FROM " & t & " LIKE 'G%'")
        Next
        ' The 16 in crsCargaHoraria is the total the date tests add their hours up to; tests that
        ' need eight hours change it afterwards.
        Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso, crsNumeroVagas, crsCargaHoraria, crsHabilitado, crsPeriodicidadeVencimento, crsTipoEstrutura) VALUES ('001','G1','Curso G1',10,16,0,1,1)")
        ' Capacity 20 is the limit that EventoSemCursoOuComMaisVagasQueOLocal goes over with 30
        ' seats.
        Banco.Executa("INSERT INTO TRN_LOCAL (locCodLocal, locDenominacao, locCapacidade) VALUES ('GL1','Sala G',20)")
    End Sub

    ' Opens the agenda from the menu with course G1 chosen.
    Private Shared Function Agenda() As Form
        ' Which form entry 2 of mnuTrnOpc opens depends on the client setting: f76Evento here,
        ' f76EventoDP inside Programa.ComoCliente.
        Dim tela = Programa.Menu("mnuTrnOpc", 2)
        ' In every use in this file Escolhe comes just before the button that opens a list; here
        ' that button is cmdPlist(2).
        Escolhe("G1")
        CallByName(tela, "cmdPlist", CallType.Get)(2).PerformClick()
        UI.Pump()
        ' The code field's focus left the toolbar disabled; a click on a blank row gives it back.
        Clique(CallByName(tela, "grEvento", CallType.Get), 5)
        ' The form is returned still open; each test closes it with SAI.
        Return tela
    End Function

    <Fact>
    Public Sub AgendaIncluiEditaExcluiEImprime()
        UI.Run(Sub()
                   ' Messages from start-up are cleared so the list checked after the deletion
                   ' holds only this test's four, in order.
                   Programa.Principal()
                   UI.Messages.Clear()
                   Curso()
                   ' The cast gives typed access to grEvento and chkHabilitados, and throws
                   ' InvalidCastException if the menu opened the client form instead.
                   Dim tela = CType(Agenda(), f76Evento)
                   ' New events start disabled: the user lists them all.
                   tela.chkHabilitados.Value = 0
                   ' Each pass creates one event with place GL1, saves it and leaves; the editor's
                   ' steps are written ahead of the INCLUI click that opens the editor.
                   For Each ev In {"GE1", "GE2"}
                       Na(Of f76EventoEdita)(Sub(f)
                                                 f.txCdEvento.Text = ev
                                                 f.txTitulo.Text = "Turma " & ev
                                                 Escolhe("GL1")
                                                 f.cmdPlist(1).PerformClick()
                                                 Programa.Clica(f, "SALVA")
                                                 Programa.Clica(f, "SAI")
                                             End Sub)
                       Programa.Clica(tela, "INCLUI")
                       ' A click on a blank row gives the toolbar back.
                       Clique(tela.grEvento, 5)
                   Next
                   ' No place: the editor's message; leaving it without saving.
                   Na(Of f76EventoEdita)(Sub(f)
                                             f.txCdEvento.Text = "GE3"
                                             ' OK closes the Crítica "Informe o local." that SALVA
                                             ' shows for an event with no place.
                                             UI.AnswerMsgBox(DialogResult.OK)
                                             Programa.Clica(f, "SALVA")
                                             ' No to the question whether to go back to the
                                             ' screen: the editor closes with GE3 never written,
                                             ' which is why only GE1 and GE2 are listed next.
                                             UI.AnswerMsgBox(DialogResult.No)
                                             Programa.Clica(f, "SAI")
                                         End Sub)
                   Programa.Clica(tela, "INCLUI")
                   ' Columns 0, 1 and 4 are code, title and situation text; both events are listed
                   ' because chkHabilitados was set to 0 above.
                   Assert.Equal({"GE1|Turma GE1|Desabilitado", "GE2|Turma GE2|Desabilitado"}, Linhas(tela.grEvento, 0, 1, 4))
                   ' Selecting row 1, GE1, is what makes EDITA open that event.
                   Clique(tela.grEvento, 1)
                   Na(Of f76EventoEdita)(Sub(f)
                                             f.txTitulo.Text = "Turma da manhã"
                                             ' ListIndex 1 is the situation the grid shows as
                                             ' Habilitado and the table stores as eveSituacao 1,
                                             ' as the checks after the deletion show.
                                             f.cbSituacao.ListIndex = 1
                                             Programa.Clica(f, "SALVA")
                                             Programa.Clica(f, "SAI")
                                         End Sub)
                   Programa.Clica(tela, "EDITA")
                   ' The history of the same course and event under another company stays.
                   Banco.Executa("INSERT INTO TRN_HIST_TREINAMENTO (htrCodPessoa, htrCodCurso, htrCodEvento, htrCodHabilConhecim, htrCodLotacao, htrCodEmpresa, htrCodPlanoCapacitacao, htrVersaoPlano, htrRevisaoPlano) VALUES (91799,'G1','GE2','','','001','',0,0), (91799,'G1','GE2','','','002','',0,0)")
                   ' Row 2 is GE2, as the list checked just above showed.
                   Clique(tela.grEvento, 2)
                   ' Two Yes answers for EXCLUI's two questions, the Aviso about references and
                   ' the Confirmação; with both answered, GE2 is deleted.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   ' The four messages in the order they came: the missing place, the unsaved
                   ' changes at SAI, then the two deletion questions.
                   Assert.Equal({"Crítica | Informe o local.",
                                 "Saída | Há alterações que ainda não foram salvas. Deseja voltar à tela para concluí-las?",
                                 "Aviso | Todas as referências a este Evento serão excluídas! Continua?",
                                 "Confirmação | Confirma a exclusão do registro selecionado?"}, UI.Messages)
                   ' All events are still listed, since chkHabilitados is 0: GE2 is gone and GE1
                   ' carries its new title and situation.
                   Assert.Equal({"GE1|Turma da manhã|Habilitado"}, Linhas(tela.grEvento, 0, 1, 4))
                   ' The table agrees with the grid: the title changed, place GL1 kept,
                   ' eveSituacao 1.
                   Assert.Equal({"GE1|Turma da manhã|GL1|1"}, Texto("SELECT eveCodEvento, eveTituloEvento, eveCodLocal, eveSituacao FROM TRN_EVENTO WHERE eveCodCurso = 'G1'"))
                   Assert.Equal({"002"}, Texto("SELECT htrCodEmpresa FROM TRN_HIST_TREINAMENTO WHERE htrCodCurso = 'G1'"))
                   ' Only enabled events again: the one left is listed.
                   tela.chkHabilitados.Value = 1
                   ' With only enabled events listed, GE1 still shows because its situation was
                   ' changed; only column 0 is read.
                   Assert.Equal({"GE1"}, Linhas(tela.grEvento, 0))

                   ' GE1 is selected so that the print takes it; the checked formula ends with its
                   ' code.
                   Clique(tela.grEvento, 1)
                   Programa.Clica(tela, "IMPRIME")
                   Dim imp = Programa.Telas.f76EventoImprime
                   ' With optOpc(1) chosen, the selection formula names the selected event alone,
                   ' besides company and course.
                   imp.optOpc(1).Value = True
                   Programa.Clica(imp, "IMPRIME")
                   ' Only a substring of the report text is checked: the selection formula built
                   ' from the screens.
                   Assert.Contains("Seleção: {TRN_EVENTO.eveCodEmpresa} = '001' AND {TRN_EVENTO.eveCodCurso} = 'G1' AND {TRN_EVENTO.eveCodEvento} = 'GE1'", Programa.Relatorio("rtevnt"))
                   Programa.Clica(imp, "SAI")
                   Programa.Clica(tela, "SAI")
               End Sub)
    End Sub

    ' The row of a grid whose code (column 0) is codigo.
    Private Shared Function LinhaDe(ByVal grade As VBLibrary.VB6MSFlexGrid, ByVal codigo As String) As Integer
        ' Unlike Linhas, the search does not stop at a blank code; it returns the first row whose
        ' column 0 equals codigo exactly, or -1 when none does, and leaves Row on the row found.
        For i = 1 To grade.Rows - 1
            grade.Row = i : grade.Col = 0
            If grade.Text = codigo Then Return i
        Next
        Return -1
    End Function

    ' A user's click on a tree node's label.
    Private Shared Sub CliqueNo(ByVal arvore As VBLibrary.VB6TreeView, ByVal chave As String)
        ' A String index looks the node up by key, and Err.Raise is called if that key was never
        ' added.
        Dim no = arvore.Nodes(chave)
        ' TreeNode.Bounds is the rectangle of the node's label, so a point 3 pixels in from its
        ' left edge at half its height falls on the label text.
        Dim b = no.Bounds
        ' VB6TreeView.OnNodeMouseClick raises NodeClick only for the left button and only when
        ' HitTest at e.Location reports Label or Image, so both the button and the point chosen
        ' here matter.
        Dim args As New TreeNodeMouseClickEventArgs(no, MouseButtons.Left, 1, b.Left + 3, b.Top + b.Height \ 2)
        ' Invoked by reflection because OnNodeMouseClick is protected; it runs the base handling
        ' and then the NodeClick check with no real mouse message.
        arvore.GetType().GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(arvore, {args})
        UI.Pump()
    End Sub

    ' Course G1 with its event GE1 (enabled), and the agenda open on it; acao runs in the event's
    ' editor, opened by a double click on the event.
    Private Shared Sub NoEvento(ByVal acao As Action(Of f76EventoEdita))
        ' Starts the program and clears earlier messages, as the tests that build their own agenda
        ' do.
        Programa.Principal()
        UI.Messages.Clear()
        Curso()
        ' GE1 goes straight into the table with situation 1, place GL1 and 10 seats, so it is the
        ' agenda's only row and no editor is needed to create it.
        Banco.Executa("INSERT INTO TRN_EVENTO (eveCodEmpresa, eveCodCurso, eveCodEvento, eveTituloEvento, eveCodLocal, eveSituacao, eveNumeroVagas, eveRevisao, eveEscopo) VALUES ('001','G1','GE1','Turma 1','GL1',1,10,0,0)")
        Dim tela = CType(Agenda(), f76Evento)
        ' Whatever the action does, SAI follows it in the same editor; the double click on row 1,
        ' GE1, is what opens that editor.
        Na(Of f76EventoEdita)(Sub(f)
                                  acao(f)
                                  Programa.Clica(f, "SAI")
                              End Sub)
        Clique(tela.grEvento, 1, True)
    End Sub

    <Fact>
    Public Sub DatasDoEvento()
        UI.Run(Sub()
                   NoEvento(Sub(f)
                                Na(Of fEventoDatas)(Sub(d)
                                                        ' Three days of 0800–1200 and 1300–1700 are saved,
                                                        ' four plus four hours each; INCLUI before each day
                                                        ' starts a new entry on the same dates screen.
                                                        For Each dia In {"10/03/2025", "11/03/2025", "12/03/2025"}
                                                            Programa.Clica(d, "INCLUI")
                                                            d.txeDataInicio.Text = dia
                                                            d.txeHoraIni.Text = "0800" : d.txeHoraFim.Text = "1200"
                                                            d.txeHoraIniT.Text = "1300" : d.txeHoraFimT.Text = "1700"
                                                            Programa.Clica(d, "SALVA")
                                                        Next
                                                        Programa.Clica(d, "INCLUI")
                                                        ' A day that does not exist in its month: the
                                                        ' Crítica "Data inválida!" is answered OK, and
                                                        ' CANCELA drops the entry.
                                                        d.txeDataInicio.Text = "31/02/2025"
                                                        UI.AnswerMsgBox(DialogResult.OK)
                                                        Programa.Clica(d, "SALVA")
                                                        Programa.Clica(d, "CANCELA")
                                                        ' ListIndex counts from 0, so 1 is the second day
                                                        ' saved and 2 the third, as the rows checked below
                                                        ' show.
                                                        d.cbDatas.ListIndex = 1
                                                        ' The second day becomes three plus five hours,
                                                        ' still eight; with the third day deleted, the two
                                                        ' days add up to 16, the course's crsCargaHoraria,
                                                        ' so leaving asks no carga-horária question and only
                                                        ' two messages are checked.
                                                        d.txeHoraIni.Text = "0900" : d.txeHoraFimT.Text = "1800"
                                                        Programa.Clica(d, "SALVA")
                                                        d.cbDatas.ListIndex = 2
                                                        ' Yes for the deletion's Confirmação.
                                                        UI.AnswerMsgBox(DialogResult.Yes)
                                                        Programa.Clica(d, "EXCLUI")
                                                        Programa.Clica(d, "SAI")
                                                    End Sub)
                                ' cmdDatas opens the dates screen; once it closes, the editor's
                                ' own cbDatas lists the two days left.
                                f.cmdDatas.PerformClick()
                                Assert.Equal(2, f.cbDatas.ListCount)
                            End Sub)
                   Assert.Equal({"Crítica | Data inválida!", "Confirmação | Confirma a exclusão do registro selecionado?"}, UI.Messages)
                   ' Rows in date order: the first day unchanged and the second with its new
                   ' hours; the third is gone.
                   Assert.Equal({"10/03/2025 00:00:00|0800|1200|1300|1700", "11/03/2025 00:00:00|0900|1200|1300|1800"},
                                Texto("SELECT edtData, edtHoraInicioManha, edtHoraTerminoManha, edtHoraInicioTarde, edtHoraTerminoTarde FROM TRN_EVENTO_DATA WHERE edtCodCurso = 'G1' ORDER BY edtData"))
                   ' Leaving the event writes its first and last dates.
                   Assert.Equal({"10/03/2025 00:00:00|11/03/2025 00:00:00"}, Texto("SELECT eveDataInicio, eveDataTermino FROM TRN_EVENTO WHERE eveCodCurso = 'G1'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub RecursosDoEvento()
        UI.Run(Sub()
                   ' Curso does not touch resources or their stock movements, so the G codes in
                   ' those tables are removed here before NoEvento runs.
                   For Each t In {"TRN_RECURSO WHERE recCodRecurso", "TRN_MOVIM_RECURSO WHERE tmrCodRecurso"}
                       Banco.Executa("DELETE FROM " & t & " LIKE 'G%'")
                   Next
                   ' Values go by position; GR1, a consumable (C), starts with ten in stock, which
                   ' the last check brings to 8: 10 − 3 + 1.
                   Banco.Executa("INSERT INTO TRN_RECURSO VALUES ('001','GR1','Apostila',10,5,'C'), ('001','GR2','Projetor',1,0,'R')")
                   NoEvento(Sub(f)
                                Na(Of fEventoRecursos)(Sub(r)
                                                           ' Each pass allocates one resource: Escolhe names
                                                           ' its code before cmdPlst opens the list, then
                                                           ' quantity 1 is typed, which GR1's pass changes
                                                           ' before saving.
                                                           For Each rec In {"GR1", "GR2"}
                                                               Na(Of fEventoRecursoEdita)(Sub(e)
                                                                                              Escolhe(rec)
                                                                                              e.cmdPlst.PerformClick()
                                                                                              e.txQtd.Text = "1"
                                                                                              If rec = "GR1" Then
                                                                                                  ' More than the stock: the editor's message.
                                                                                                  e.txQtd.Text = "20"
                                                                                                  UI.AnswerMsgBox(DialogResult.OK)
                                                                                                  Programa.Clica(e, "SALVA")
                                                                                                  e.txQtd.Text = "3"
                                                                                                  ' A consumable's allocation is a stock movement.
                                                                                                  Na(Of fRecursoMovimEdita)(Sub(m)
                                                                                                                                ' The movement's document comes filled with the
                                                                                                                                ' course and event codes; the test supplies only the
                                                                                                                                ' date.
                                                                                                                                Assert.Equal("Aloc.Curso/Evento G1/GE1", m.txDocum.Text)
                                                                                                                                m.txeDataMov.Text = "10/03/2025"
                                                                                                                                Programa.Clica(m, "SALVA")
                                                                                                                            End Sub)
                                                                                              End If
                                                                                              ' For GR2, of type R, no movement editor is prepared
                                                                                              ' and none is recorded: every movement checked at
                                                                                              ' the end belongs to GR1.
                                                                                              Programa.Clica(e, "SALVA")
                                                                                          End Sub)
                                                               Programa.Clica(r, "INCLUI")
                                                           Next
                                                           ' Columns 0 to 3: code, type, description and
                                                           ' quantity with two decimals and a decimal comma.
                                                           Assert.Equal({"GR1|C|Apostila|3,00", "GR2|R|Projetor|1,00"}, Linhas(r.Grid1, 0, 1, 2, 3))
                                                           ' LinhaDe finds the row by its code instead of
                                                           ' relying on the grid's order.
                                                           Clique(r.Grid1, LinhaDe(r.Grid1, "GR1"))
                                                           Na(Of fEventoRecursoEdita)(Sub(e)
                                                                                          ' Lowering 3 to 2 gives one unit back: the movement
                                                                                          ' saved here is the return of 1 with type 0, while
                                                                                          ' the allocation of 3 has type 1.
                                                                                          e.txQtd.Text = "2"
                                                                                          Na(Of fRecursoMovimEdita)(Sub(m)
                                                                                                                        m.txeDataMov.Text = "11/03/2025"
                                                                                                                        Programa.Clica(m, "SALVA")
                                                                                                                    End Sub)
                                                                                          Programa.Clica(e, "SALVA")
                                                                                      End Sub)
                                                           Programa.Clica(r, "EDITA")
                                                           ' GR2 is deleted; on this screen the confirmation is
                                                           ' titled "Confirma Exclusão" instead of
                                                           ' "Confirmação".
                                                           Clique(r.Grid1, LinhaDe(r.Grid1, "GR2"))
                                                           UI.AnswerMsgBox(DialogResult.Yes)
                                                           Programa.Clica(r, "EXCLUI")
                                                           Assert.Equal({"GR1|C|Apostila|2,00"}, Linhas(r.Grid1, 0, 1, 2, 3))
                                                           Programa.Clica(r, "SAI")
                                                       End Sub)
                                f.cmdRecursos.PerformClick()
                            End Sub)
                   Assert.Equal({"Crítica | A quantidade é maior que a disponível.", "Confirma Exclusão | Confirma a exclusão do registro selecionado?"}, UI.Messages)
                   ' The stored factor is 100 though the test never typed one.
                   Assert.Equal({"GR1|2|100"}, Texto("SELECT ercCodRecurso, ercQuantidade, ercFatorUtilizacao FROM TRN_EVENTO_RECURSO WHERE ercCodCurso = 'G1'"))
                   ' Three allocated, one given back: eight left of ten.
                   Assert.Equal({"10/03/2025 00:00:00|1|3|Aloc.Curso/Evento G1/GE1", "11/03/2025 00:00:00|0|1|Devol.p/curso/Evento: G1/GE1"},
                                Texto("SELECT tmrDataMovimento, tmrTipoMovimento, tmrQuantidade, tmrDocumento FROM TRN_MOVIM_RECURSO WHERE tmrCodRecurso LIKE 'G%' ORDER BY tmrDataMovimento"))
                   Assert.Equal({"8"}, Texto("SELECT recQtdExistente FROM TRN_RECURSO WHERE recCodRecurso = 'GR1'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ValoresDoEventoComApuracaoAutomatica()
        UI.Run(Sub()
                   ' Only GR2 is recreated here; the 100 in it is the unit value the automatic
                   ' count multiplies.
                   Banco.Executa("DELETE FROM TRN_RECURSO WHERE recCodRecurso LIKE 'G%'")
                   Banco.Executa("INSERT INTO TRN_RECURSO VALUES ('001','GR2','Projetor',2,100,'R')")
                   NoEvento(Sub(f)
                                ' What the automatic count adds up: the resources used and the place.
                                Banco.Executa("INSERT INTO TRN_EVENTO_RECURSO VALUES ('001','G1','GE1','GR2',2,50)")
                                Banco.Executa("UPDATE TRN_LOCAL SET locCusto = 300 WHERE locCodLocal = 'GL1'")
                                Na(Of fEventoValores)(Sub(v)
                                                          ' Each item is "description|value"; "Brindes|"
                                                          ' splits into "Brindes" and "", so that pass takes
                                                          ' the empty-value branch.
                                                          For Each it In {"Coffee break|120,50", "Material|80", "Brindes|"}
                                                              Na(Of fEventoValorEdita)(Sub(e)
                                                                                           e.txDesc.Text = it.Split("|"c)(0)
                                                                                           e.txValor.Text = it.Split("|"c)(1)
                                                                                           If e.txValor.Text = "" Then
                                                                                               ' No value: the editor's message, then cancelled.
                                                                                               UI.AnswerMsgBox(DialogResult.OK)
                                                                                               ' SALVA with no value shows "Conteúdo inválido ou
                                                                                               ' não informado."; CANCELA then drops the entry.
                                                                                               Programa.Clica(e, "SALVA")
                                                                                               Programa.Clica(e, "CANCELA")
                                                                                           Else
                                                                                               Programa.Clica(e, "SALVA")
                                                                                           End If
                                                                                       End Sub)
                                                              Programa.Clica(v, "INCLUI")
                                                          Next
                                                          ' Row 2 is Material, whose value becomes 90; row 1,
                                                          ' Coffee break, is the one deleted next.
                                                          Clique(v.Grid1, 2)
                                                          Na(Of fEventoValorEdita)(Sub(e)
                                                                                       e.txValor.Text = "90"
                                                                                       Programa.Clica(e, "SALVA")
                                                                                   End Sub)
                                                          Programa.Clica(v, "EDITA")
                                                          Clique(v.Grid1, 1)
                                                          UI.AnswerMsgBox(DialogResult.Yes)
                                                          Programa.Clica(v, "EXCLUI")
                                                          ' Yes for the confirmation of the automatic count,
                                                          ' the third message checked below.
                                                          UI.AnswerMsgBox(DialogResult.Yes)
                                                          v.cmdApura.PerformClick()
                                                          ' Two projectors used half the time at 100 each, as entry 2; the place's cost, as entry 3.
                                                          Assert.Equal({"2|D|Despesas com Recursos|100,00", "3|D|Despesas com Local|300,00", "5|D|Material|90,00"}, Linhas(v.Grid1, 0, 1, 2, 3))
                                                          Programa.Clica(v, "SAI")
                                                      End Sub)
                                f.cmdCustos.PerformClick()
                                ' The event's total is the three lines left: 100 + 300 + 90 = 490.
                                Assert.Equal("490,00", f.txCustoTotal.Text)
                            End Sub)
                   Assert.Equal({"Crítica | Conteúdo inválido ou não informado.", "Confirmação | Confirma a exclusão do registro selecionado?",
                                 "Apuração Automática de Custos | Confirma a apuração automática dos custos do evento?"}, UI.Messages)
                   ' The table holds the same three lines without decimals, ordered by entry
                   ' number.
                   Assert.Equal({"2|D|Despesas com Recursos|100", "3|D|Despesas com Local|300", "5|D|Material|90"}, Texto("SELECT tceNroLancamento, tceTipoLancamento, tceDescricao, tceValor FROM TRN_CUSTO_EVENTO WHERE tceCodCurso = 'G1' ORDER BY 1"))
               End Sub)
    End Sub

    ' Instructors GI1 (50 an hour) and GI2 (40).
    Private Shared Sub Instrutores()
        Banco.Executa("DELETE FROM TRN_INSTRUTOR WHERE itrCodInstrutor LIKE 'G%'")
        Banco.Executa("INSERT INTO TRN_INSTRUTOR (itrCodEmpresa, itrCodInstrutor, itrNome, itrValorHoraAula) VALUES ('001','GI1','Ana Instrutora',50), ('001','GI2','Bruno Instrutor',40)")
    End Sub

    ' The tree's instructor nodes (key and text).
    Private Shared Function Nos(ByVal tela As f76EventoInstrutores) As List(Of String)
        Dim r As New List(Of String)
        ' VB6Nodes keeps every node added at any depth, so Count and an Integer index walk all of
        ' them from 1 in the order they were added.
        For k = 1 To tela.TWInstr.Nodes.Count
            ' Only nodes whose key starts with "P" are kept, and only their text; the node clicked
            ' for removal below has key PGI1.
            If tela.TWInstr.Nodes(k).Key.StartsWith("P") Then r.Add(tela.TWInstr.Nodes(k).Text)
        Next
        Return r
    End Function

    <Fact>
    Public Sub InstrutoresDoEvento()
        UI.Run(Sub()
                   Instrutores()
                   NoEvento(Sub(f)
                                Na(Of f76EventoInstrutores)(Sub(n)
                                                                For Each i In {"GI1", "GI2"}
                                                                    ' The node with key "I" is clicked before each
                                                                    ' allocation; cmdAloca then opens the choice, where
                                                                    ' the instructor's row is found by code and OK
                                                                    ' confirms it.
                                                                    CliqueNo(n.TWInstr, "I")
                                                                    Na(Of f76EventoInstrAloca)(Sub(a)
                                                                                                   Clique(a.Grid1, LinhaDe(a.Grid1, i))
                                                                                                   a.cmdOK.PerformClick()
                                                                                               End Sub)
                                                                    n.cmdAloca.PerformClick()
                                                                Next
                                                                ' Cancelling the choice allocates nobody.
                                                                CliqueNo(n.TWInstr, "I")
                                                                ' The choice is cancelled: no node is added, as the
                                                                ' list of two that follows shows.
                                                                Na(Of f76EventoInstrAloca)(Sub(a) a.cmdCancela.PerformClick())
                                                                n.cmdAloca.PerformClick()
                                                                ' Each instructor node reads "code - name".
                                                                Assert.Equal({"GI1 - Ana Instrutora", "GI2 - Bruno Instrutor"}, Nos(n))
                                                                ' Clicking GI1's node selects it for cmdRemove; Yes
                                                                ' confirms the removal.
                                                                CliqueNo(n.TWInstr, "PGI1")
                                                                UI.AnswerMsgBox(DialogResult.Yes)
                                                                n.cmdRemove.PerformClick()
                                                                Assert.Equal({"GI2 - Bruno Instrutor"}, Nos(n))
                                                                Programa.Clica(n, "SAI")
                                                            End Sub)
                                f.cmdInstrut.PerformClick()
                            End Sub)
                   ' Only GI2 is left among the event's instructors in the table.
                   Assert.Equal({"00000000|GI2"}, Texto("SELECT ievCodDisciplina, ievCodInstrutor FROM TRN_EVENTO_INSTRUTOR WHERE ievCodCurso = 'G1'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub EventoSemCursoOuComMaisVagasQueOLocal()
        UI.Run(Sub()
                   Programa.Principal()
                   UI.Messages.Clear()
                   Curso()
                   ' No course chosen: the agenda's message, and no editor.
                   Dim tela = CType(Programa.Menu("mnuTrnOpc", 2), f76Evento)
                   ' OK closes "Informe o curso."; the check that follows finds no editor form
                   ' open.
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "INCLUI")
                   Assert.Empty(Application.OpenForms.OfType(Of f76EventoEdita))
                   ' The same steps Agenda() takes, done by hand on the screen already open:
                   ' choose G1, open the list, click a blank row.
                   Escolhe("G1")
                   tela.cmdPlist(2).PerformClick()
                   UI.Pump()
                   Clique(tela.grEvento, 5)
                   ' More seats than the place holds: asked, and not saved when the user says no.
                   Na(Of f76EventoEdita)(Sub(f)
                                             f.txCdEvento.Text = "GE1"
                                             Escolhe("GL1")
                                             f.cmdPlist(1).PerformClick()
                                             ' 30 seats is more than GL1's capacity of 20, so
                                             ' SALVA asks whether to go on, and No stops the save.
                                             f.txNroVagas.Text = "30"
                                             UI.AnswerMsgBox(DialogResult.No)
                                             Programa.Clica(f, "SALVA")
                                             ' The second No answers the unsaved-changes question
                                             ' at SAI, so the editor closes instead of going back.
                                             UI.AnswerMsgBox(DialogResult.No)
                                             Programa.Clica(f, "SAI")
                                         End Sub)
                   Programa.Clica(tela, "INCLUI")
                   ' Nothing was written for course G1.
                   Assert.Empty(Texto("SELECT eveCodEvento FROM TRN_EVENTO WHERE eveCodCurso = 'G1'"))
                   Assert.Equal({"Crítica | Informe o curso.", "Confirmação | Número de Vagas no evento > que capacidade do Local! Continua?",
                                 "Saída | Há alterações que ainda não foram salvas. Deseja voltar à tela para concluí-las?"}, UI.Messages)
                   Programa.Clica(tela, "SAI")
               End Sub)
    End Sub

    <Fact>
    Public Sub DatasForaDaCargaHorariaDoCurso()
        UI.Run(Sub()
                   NoEvento(Sub(f)
                                Na(Of fEventoDatas)(Sub(d)
                                                        ' A single morning of 0800–1200: four hours against
                                                        ' the 16 in crsCargaHoraria.
                                                        Programa.Clica(d, "INCLUI")
                                                        d.txeDataInicio.Text = "10/03/2025"
                                                        d.txeHoraIni.Text = "0800" : d.txeHoraFim.Text = "1200"
                                                        Programa.Clica(d, "SALVA")
                                                        ' Four hours of sixteen: asked on leaving; no keeps the dates open.
                                                        UI.AnswerMsgBox(DialogResult.No)
                                                        Programa.Clica(d, "SAI")
                                                        ' The No kept the dates screen open.
                                                        Assert.True(d.Visible)
                                                        UI.AnswerMsgBox(DialogResult.Yes)
                                                        Programa.Clica(d, "SAI")
                                                    End Sub)
                                f.cmdDatas.PerformClick()
                                ' The single day stays saved even though the hours do not match.
                                Assert.Equal(1, f.cbDatas.ListCount)
                            End Sub)
                   ' The question came twice, once for each SAI.
                   Assert.Equal(2, UI.Messages.Count)
                   Assert.All(UI.Messages, Sub(m) Assert.Equal("Confirmação | Carga Horária do curso incompatível com datas/horários definidos! Prossegue assim mesmo?", m))
               End Sub)
    End Sub

    <Fact>
    Public Sub DatasComMinutosNaCargaHorariaDoCurso()
        UI.Run(Sub()
                   NoEvento(Sub(f)
                                ' The course hours are set to 8 inside the editor's action, after
                                ' Curso() stored 16 and before the dates screen opens.
                                Banco.Executa("UPDATE TRN_CURSO SET crsCargaHoraria = 8 WHERE crsCodCurso = 'G1'")
                                Na(Of fEventoDatas)(Sub(d)
                                                        Programa.Clica(d, "INCLUI")
                                                        d.txeDataInicio.Text = "10/03/2025"
                                                        d.txeHoraIni.Text = "0800" : d.txeHoraFim.Text = "1145"
                                                        d.txeHoraIniT.Text = "1300" : d.txeHoraFimT.Text = "1715"
                                                        Programa.Clica(d, "SALVA")
                                                        ' 3h45 and 4h15 make the eight hours: nothing asked on leaving.
                                                        UI.AnswerMsgBox(DialogResult.Yes)
                                                        Programa.Clica(d, "SAI")
                                                    End Sub)
                                f.cmdDatas.PerformClick()
                            End Sub)
                   ' No message at all, because minutes are counted: 225 + 255 = 480 minutes,
                   ' exactly 8 × 60.
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub AgendaDoClienteCST0139()
        UI.Run(Sub()
                   Programa.Principal()
                   ' Curso runs outside the client setting; only the screens are opened inside it.
                   Curso()
                   ' One day of eight hours makes the course.
                   Banco.Executa("UPDATE TRN_CURSO SET crsCargaHoraria = 8 WHERE crsCodCurso = 'G1'")
                   ' Under this client setting the menu entry opens f76EventoDP, and its editors
                   ' are the DP forms.
                   Programa.ComoCliente("CST0139", Sub()
                       UI.Messages.Clear()
                       Dim tela = CType(Agenda(), f76EventoDP)
                       ' GE1 and GE2 get one date each and GE3 none, which the blank date columns
                       ' checked below show.
                       For Each ev In {"GE1", "GE2", "GE3"}
                           Na(Of f76EventoEditaDP)(Sub(f)
                                                       f.txCdEvento.Text = ev
                                                       f.txTitulo.Text = "Turma " & ev
                                                       Escolhe("GL1")
                                                       f.cmdPlist(1).PerformClick()
                                                       Programa.Clica(f, "SALVA")
                                                       If ev <> "GE3" Then
                                                           Na(Of fEventoDatasDP)(Sub(d)
                                                                                     ' For GE1 the first day saves and ListCount becomes
                                                                                     ' 1, ending the loop; for GE2 the first day clashes
                                                                                     ' with GE1 in GL1, OK closes the Aviso, nothing is
                                                                                     ' saved, CANCELA drops the entry and the second day
                                                                                     ' is saved.
                                                                                     For Each dia In {"10/03/2025", "11/03/2025"}
                                                                                         Programa.Clica(d, "INCLUI")
                                                                                         d.txeDataInicio.Text = dia
                                                                                         d.txeHoraIni.Text = "0800" : d.txeHoraFim.Text = "1200"
                                                                                         d.txeHoraIniT.Text = "1300" : d.txeHoraFimT.Text = "1700"
                                                                                         ' The place is taken that day by GE1: the message, and nothing saved.
                                                                                         If ev = "GE2" AndAlso dia = "10/03/2025" Then UI.AnswerMsgBox(DialogResult.OK)
                                                                                         Programa.Clica(d, "SALVA")
                                                                                         ' The loop stops once one day is saved, so each
                                                                                         ' event ends with exactly one date.
                                                                                         If d.cbDatas.ListCount = 1 Then Exit For
                                                                                         Programa.Clica(d, "CANCELA")
                                                                                     Next
                                                                                     Assert.Equal(1, d.cbDatas.ListCount)
                                                                                     Programa.Clica(d, "SAI")
                                                                                 End Sub)
                                                           f.cmdDatas.PerformClick()
                                                       End If
                                                       Programa.Clica(f, "SAI")
                                                   End Sub)
                           Programa.Clica(tela, "INCLUI")
                           Clique(tela.grEvento, 5)
                       Next
                       ' Columns 2 and 3 show the first and last date; GE3 has neither.
                       Assert.Equal({"GE1|Turma GE1|10/03/2025|10/03/2025", "GE2|Turma GE2|11/03/2025|11/03/2025", "GE3|Turma GE3||"}, Linhas(tela.grEvento, 0, 1, 2, 3))
                       Assert.Equal({"GE1|10/03/2025 00:00:00", "GE2|11/03/2025 00:00:00"}, Texto("SELECT edtCodEvento, edtData FROM TRN_EVENTO_DATA WHERE edtCodCurso = 'G1' ORDER BY 1"))
                       ' A double click opens the event to change it.
                       Na(Of f76EventoEditaDP)(Sub(f)
                                                   f.txTitulo.Text = "Turma da tarde"
                                                   Programa.Clica(f, "SALVA")
                                                   Programa.Clica(f, "SAI")
                                               End Sub)
                       ' Row 2 is GE2; on this screen a double click opens the editor.
                       Clique(tela.grEvento, 2, True)
                       Assert.Equal({"GE1|Turma GE1", "GE2|Turma da tarde", "GE3|Turma GE3"}, Linhas(tela.grEvento, 0, 1))
                       ' An event with a participant: one more warning, and the participant goes with it.
                       Banco.Executa("INSERT INTO TRN_EVENTO_PARTICIP (evpCodEmpresa, evpCodCurso, evpCodEvento, evpCodPessoa, evpSituacao, evpHabilitado, evpValorPago, evpConceito) VALUES ('001','G1','GE3',91799,0,0,0,'')")
                       ' Row 3 is GE3; three Yes answers, one for each question the deletion asks.
                       Clique(tela.grEvento, 3)
                       UI.AnswerMsgBox(DialogResult.Yes)
                       UI.AnswerMsgBox(DialogResult.Yes)
                       UI.AnswerMsgBox(DialogResult.Yes)
                       Programa.Clica(tela, "EXCLUI")
                       ' The first message is the place clash from GE2's first day.
                       Assert.Equal({"Aviso | Local sendo utilizado para esta Data e horário!", "Aviso | Todas as referências a este Evento serão excluídas! Continua?",
                                     "Aviso | Os participantes vinculados a este evento também serão excluídos! Continua?",
                                     "Confirmação | Confirma a exclusão do registro selecionado?"}, UI.Messages)
                       ' The participant row was deleted together with the event.
                       Assert.Empty(Texto("SELECT evpCodPessoa FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso = 'G1'"))
                       Assert.Equal({"GE1|Turma GE1", "GE2|Turma da tarde"}, Texto("SELECT eveCodEvento, eveTituloEvento FROM TRN_EVENTO WHERE eveCodCurso = 'G1' ORDER BY 1"))
                       ' A click marks an event for print, a second one unmarks it.
                       Clique(tela.grEvento, 1)
                       Clique(tela.grEvento, 2)
                       Clique(tela.grEvento, 2)
                       Clique(tela.grEvento, 2)
                       Programa.Clica(tela, "IMPRIME")
                       Dim imp = Programa.Telas.f76EventoImprimeDP
                       imp.optOpc(1).Value = True
                       Programa.Clica(imp, "IMPRIME")
                       ' The selection names both marked events in an IN list.
                       Assert.Contains("Seleção: {TRN_EVENTO.eveCodEmpresa} = '001' AND {TRN_EVENTO.eveCodCurso} = 'G1' AND {TRN_EVENTO.eveCodEvento} IN ['GE1','GE2']", Programa.Relatorio("rtevnt"))
                       Programa.Clica(imp, "SAI")
                       Programa.Clica(tela, "SAI")
                   End Sub)
               End Sub)
    End Sub
End Class
