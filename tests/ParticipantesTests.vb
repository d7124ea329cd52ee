Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Treinamentos › Inscrições/Participantes (enrolment, results, sort, removal, Reabertura de Turma,
''' Seleção Coletiva and its summary, documents of the class, prints) and Treinamentos › Histórico de
''' Treinamentos, driven from MDITrein's menu. Test rows: codes starting with P9, people 9501 to 9509.
''' </summary>
Public Class ParticipantesTests
    ' --- the tests' own rows ---

    ''' <summary>Course P91 with class P9E1 (two dates) and P9E2 (no dates); concept P9A; people 9501
    ''' Paulo, 9502 Ana, 9503 Bia of lotação P9L and 9504 Caio of P9M (registration = person code).</summary>
    Private Shared Sub Dados()
        ' Each entry is a table name followed by a WHERE clause that picks out only this class's
        ' rows: codes starting with P9, or people 9501 to 9509. The last entry removes audit rows
        ' ending in P91-P9E1, which the reopening test writes. Deleting first lets every test
        ' start from the same rows and keeps the inserts below from hitting existing keys.
        For Each t In {"TRN_CURSO WHERE crsCodCurso LIKE 'P9%'", "TRN_EVENTO WHERE eveCodCurso LIKE 'P9%'", "TRN_EVENTO_DATA WHERE edtCodCurso LIKE 'P9%'",
                       "TRN_EVENTO_PARTICIP WHERE evpCodCurso LIKE 'P9%'", "TRN_CUSTO_EVENTO WHERE tceCodCurso LIKE 'P9%'", "CRL_TREINAMENTO WHERE CodCurso LIKE 'P9%'",
                       "TRN_HIST_TREINAMENTO WHERE htrCodPessoa BETWEEN 9501 AND 9509", "MATRICULA_EXTERNA WHERE mteCodPessoa BETWEEN 9501 AND 9509",
                       "PESSOA_PESS WHERE pesCodPessoa BETWEEN 9501 AND 9509", "PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 9501 AND 9509",
                       "PESSOA_FIS_FUNC WHERE pffCodPessoa BETWEEN 9501 AND 9509", "LOTACAO WHERE lotCodLotacao LIKE 'P9%'", "CES_CARGO WHERE CodCargo LIKE 'P9%'",
                       "TRN_CONCEITO WHERE conCodConceito LIKE 'P9%'", "RELDOC_DETAL WHERE rldCodDetal LIKE 'P9%'", "SIS_USUARIO WHERE CodUsuario LIKE 'P9%'",
                       "SIS_PRIVILEGIO WHERE CodUsuario LIKE 'P9%'", "SIS_AUDITORIA WHERE Descricao LIKE '%P91-P9E1'"}
            ' For example, the first entry becomes "DELETE FROM TRN_CURSO WHERE crsCodCurso LIKE
            ' 'P9%'".
            Banco.Executa("DELETE FROM " & t)
        Next
        ' Company 001, ten places and eight hours of workload.
        Banco.Executa("INSERT INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso, crsNumeroVagas, crsCargaHoraria, crsHabilitado) VALUES ('001', 'P91', 'Curso P', 10, 8, 0)")
        ' P9E1 has a start and an end date. P9E2 has NULL for both, which the no-dates test relies
        ' on, and which the history test overwrites.
        Banco.Executa("INSERT INTO TRN_EVENTO (eveCodEmpresa, eveCodCurso, eveCodEvento, eveTituloEvento, eveSituacao, eveNumeroVagas, eveDataInicio, eveDataTermino) VALUES" &
                      " ('001', 'P91', 'P9E1', 'Turma P', 1, 10, '2025-03-10', '2025-03-11'), ('001', 'P91', 'P9E2', 'Turma sem datas', 1, 10, NULL, NULL)")
        ' The two session days of P9E1. The insert lists no columns, so the values must follow the
        ' table's column order.
        Banco.Executa("INSERT INTO TRN_EVENTO_DATA VALUES ('001', 'P91', 'P9E1', '2025-03-10', '0800', '1200', '1300', '1700', 1), ('001', 'P91', 'P9E1', '2025-03-11', '0800', '1200', '1300', '1700', 1)")
        Banco.Executa("INSERT INTO LOTACAO VALUES ('001', 'P9L', 'Lotação P', 0), ('001', 'P9M', 'Lotação M', 0)")
        Banco.Executa("INSERT INTO CES_CARGO VALUES ('P9C', '001', 'Cargo P', 0)")
        ' conIntervaloNotas is stored as the text '9-10'.
        Banco.Executa("INSERT INTO TRN_CONCEITO (conCodConceito, conCategoria, conDenominacao, conIntervaloNotas) VALUES ('P9A', 0, 'Ótimo', '9-10')")
        ' Each entry is code|name|lotação. Split("|"c) gives c(0) the person code, c(1) the name
        ' and c(2) the lotação.
        For Each p In {"9501|Paulo P|P9L", "9502|Ana P|P9L", "9503|Bia P|P9L", "9504|Caio P|P9M"}
            Dim c = p.Split("|"c)
            ' The ? parameters are bound in order: c(0), c(1), c(0). The person code is also used
            ' as the external registration number, which is what Matricula types.
            Banco.Executa("INSERT INTO MATRICULA_EXTERNA (mteCandidato, mteCodEmpresa, mteCodPessoa, mteNomeExtenso, mteNroFilial, mteNroMatrExterno, mteUltSituacao) VALUES (0, '001', ?, ?, 1, ?, '1')", c(0), c(1), c(0))
            Banco.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesMatrExterna, pesNomeExtenso, pesNroFilial, pesTipoPessoa) VALUES (?, ?, ?, 1, 'F')", c(0), c(0), c(1))
            Banco.Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao) VALUES (?, ?)", c(0), c(2))
            ' All four people get cargo P9C.
            Banco.Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (?, 'P9C')", c(0))
        Next
    End Sub

    ''' <summary>Enrols a person in P9E1 directly (as an earlier session would have).</summary>
    Private Shared Sub Inscrito(ByVal pessoa As Integer)
        ' Situation 0 is the value the grid later shows as "Em Andamento". Only
        ' TRN_EVENTO_PARTICIP is written, not CRL_TREINAMENTO, which is why the coletiva test
        ' finds no CRL_TREINAMENTO row for 9501.
        Banco.Executa("INSERT INTO TRN_EVENTO_PARTICIP (evpCodEmpresa, evpCodCurso, evpCodEvento, evpCodPessoa, evpSituacao, evpHabilitado, evpValorPago, evpConceito) VALUES ('001', 'P91', 'P9E1', ?, 0, 0, 0, '')", pessoa)
    End Sub

    Private Shared Function Tabela(ByVal sql As String) As String
        ' Fields are joined with "|" and rows with ";". For example, the rows (9501, 1, P9A) and
        ' (9502, 0, '') give "9501|1|P9A;9502|0|", and an empty column leaves a trailing "|".
        Return String.Join(";", Banco.Linhas(sql).Select(Function(r) String.Join("|", r)))
    End Function

    ' --- a user's gestures ---

    ''' <summary>A click on row linha of a grid.</summary>
    Private Shared Sub Clique(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal linha As Integer)
        ' Row and column are set before the click, so the screen's click handler reads the
        ' intended row with column 0 current.
        g.Row = linha : g.Col = 0
        ' Control.OnClick is protected, so it is reached by reflection. This raises the Click
        ' event as a mouse click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {EventArgs.Empty})
        ' The pump lets anything the click handler posted run before the caller asserts.
        UI.Pump()
    End Sub

    ''' <summary>The texts of column col of the grid's rows, down to the first blank one.</summary>
    Private Shared Function Coluna(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal col As Integer) As String
        Dim r As New List(Of String)
        ' Row 0 is skipped, and reading stops at the first row whose column 0 is empty. For
        ' example, rows "9501/Paulo P", "9502/Ana P" and then a blank give "Paulo P,Ana P" for
        ' column 1. The grid's Row and Col are left moved.
        For i = 1 To g.Rows - 1
            g.Row = i : g.Col = 0
            If g.Text = "" Then Exit For
            g.Col = col
            r.Add(g.Text)
        Next
        Return String.Join(",", r)
    End Function

    ''' <summary>Types a registration number into a person selector and presses Enter.</summary>
    Friend Shared Sub Matricula(ByVal seletor As Control, ByVal nro As String)
        ' The text box is searched for among all nested controls of the selector. First() throws
        ' if the selector has none named txMatricula.
        Dim tx = CType(seletor.Controls.Find("txMatricula", True).First(), TextBox)
        ' Callers pass integers such as 9501, which are converted to String when the call is made.
        tx.Text = CStr(nro)
        ' OnKeyDown is protected, so it is called by reflection with Enter. This lets the selector
        ' look up the registration just as on a key press.
        tx.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tx, {New KeyEventArgs(Keys.Enter)})
        UI.Pump()
    End Sub

    ''' <summary>The Participantes screen with course P91 and the class evento chosen from their pick lists.</summary>
    Private Shared Function AbreTurma(Optional ByVal evento As String = "P9E1") As f76Participantes
        ' Item 3 of the Treinamentos menu opens the Participantes screen.
        Dim tela = CType(Programa.Menu("mnuTrnOpc", 3), f76Participantes)
        ' Escolhe comes before each pick-list button, because the pick list it answers opens
        ' during that button's click. The course is chosen before the class, since the class list
        ' is the course's.
        Escolhe("P91")
        tela.cmdPlist(2).PerformClick()
        Escolhe(evento)
        tela.cmdPlist(0).PerformClick()
        UI.Pump()
        Return tela
    End Function

    ''' <summary>What the printer stand-in wrote last.</summary>
    Private Shared Function Impresso() As String
        ' The printer output folder is taken from where CR_f76MontaNomeExterno places an external
        ' name. The argument "x" only serves to get that path.
        Dim pasta = IO.Path.GetDirectoryName(CR77Lib.CR_f76MontaNomeExterno("x"))
        ' Of the Printer*.txt files, the one written most recently is read. Last() throws if there
        ' are none.
        Return IO.File.ReadAllText(IO.Directory.GetFiles(pasta, "Printer*.txt").OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last())
    End Function

    ''' <summary>Answers the save dialog of a common dialog with the given file once it shows.</summary>
    Private Shared Sub Arquivo(ByVal dialogo As VBLibrary.VB6CommonDialog, ByVal caminho As String)
        ' A new SaveFileDialog is set, so the private fields read below belong to the dialog this
        ' call will show.
        dialogo.SaveFileDialog = New SaveFileDialog
        ' The private fields are read by name. If the FileDialog in use has no field of that name,
        ' GetField returns Nothing and the handler fails.
        Dim campo = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialogo.SaveFileDialog)
        ' A Windows Forms timer ticks through the message loop, which keeps running while the
        ' modal dialog blocks the click that opened it. Polling every 50 ms therefore finds the
        ' dialog once it shows.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' Ticks before the dialog is visible do nothing, so the timer may
                                ' fire several times before it acts.
                                If Not CType(campo("form"), Form).Visible Then Return
                                ' Disposing on the first effective tick makes the answer happen
                                ' once, so a later save dialog is not filled by a stale timer.
                                tm.Dispose()
                                CType(campo("fileNameComboBox"), ComboBox).Text = caminho
                                CType(campo("openSaveButton"), Button).PerformClick()
                            End Sub
        tm.Start()
    End Sub

    ' --- the jobs ---

    <Fact>
    Public Sub InscreveOrdenaSalvaResultadoERemove()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Dim tela = AbreTurma()
                   Assert.Equal("Turma P", tela.lblEvento.Caption)
                   ' Ana is enrolled before Paulo, yet the grid is expected to list Paulo first.
                   ' The sorts below then show that each sort button reorders the grid.
                   For Each m In {9502, 9501}
                       ' Each enrolment starts with INCLUI and then typing the registration into
                       ' the person selector.
                       Programa.Clica(tela, "INCLUI")
                       Matricula(tela.CRMATR1, m)
                   Next
                   Assert.Equal("Paulo P,Ana P", Coluna(tela.grPart, 1))
                   Assert.Equal("2", tela.lblNroPart.Caption)
                   Programa.Clica(tela, "ORDNOME")
                   Assert.Equal("Ana P,Paulo P", Coluna(tela.grPart, 1))
                   Programa.Clica(tela, "ORDCOD")
                   Assert.Equal("9501,9502", Coluna(tela.grPart, 0))
                   ' Paulo concluded with concept P9A.
                   Clique(tela.grPart, 1)
                   ' ListIndex 1 is saved as situation 1 and shown as "Concluído", as the
                   ' assertions below expect.
                   tela.cbSituacao.ListIndex = 1
                   Escolhe("P9A")
                   ' The concept pick list answers with P9A, whose name Ótimo appears in the
                   ' concept label.
                   tela.cmdPlist(1).PerformClick()
                   Assert.Equal("Ótimo", tela.lblConceito.Caption)
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Concluído,Em Andamento", Coluna(tela.grPart, 2))
                   ' Only Paulo's row changes. Ana keeps situation 0 and an empty concept.
                   Assert.Equal("9501|1|P9A;9502|0|", Tabela("SELECT evpCodPessoa, evpSituacao, evpConceito FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso = 'P91' ORDER BY 1"))
                   ' The same result is written to CRL_TREINAMENTO as well, so both tables must
                   ' agree.
                   Assert.Equal("9501|1|P9A;9502|0|", Tabela("SELECT CodPessoa, Situacao, Conceito FROM CRL_TREINAMENTO WHERE CodCurso = 'P91' ORDER BY 1"))
                   ' Ana is removed.
                   Clique(tela.grPart, 2)
                   ' Yes answers the removal confirmation shown by EXCLUI.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal("Paulo P", Coluna(tela.grPart, 1))
                   Assert.Equal("9501", Tabela("SELECT evpCodPessoa FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso = 'P91'"))
                   ' Paulo again: the enrolment is refused and nothing is added.
                   Programa.Clica(tela, "INCLUI")
                   ' The OK is answered before typing, because the refusal message appears while
                   ' Matricula presses Enter.
                   UI.AnswerMsgBox(DialogResult.OK)
                   Matricula(tela.CRMATR1, 9501)
                   Assert.Contains("Inclusão", UI.Messages.Last())
                   ' The count stays at one: the duplicate of 9501 was not inserted.
                   Assert.Equal("1", Banco.Valor("SELECT COUNT(*) FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso = 'P91'"))
                   Programa.Clica(tela, "CANCELA")
                   ' CANCELA leaves the edit frame disabled and the grid unchanged.
                   Assert.False(tela.frEdicao.Enabled)
                   Assert.Equal("Paulo P", Coluna(tela.grPart, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReaberturaDeTurmaPorUsuarioAutorizado()
        ' The session user is kept so the Finally block can restore it, because this test switches
        ' users.
        Dim usuario = CR77LibLogin.HSIS.UsrNome
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Inscrito(9501)
                   ' Both users are inserted with 'SSSS' in PrivilegioNivel. P9USER is level 1;
                   ' P9SUP is level 0.
                   Banco.Executa("INSERT INTO SIS_USUARIO (CodUsuario, Nome, Nivel, NomeNivel, PrivilegioNivel) VALUES ('P9USER', 'Usuário P', 1, 'Operador', 'SSSS'), ('P9SUP', 'Suporte P', 0, 'Administrador', 'SSSS')")
                   ' P9USER gets its own privilege row for the running module.
                   Banco.Executa("INSERT INTO SIS_PRIVILEGIO VALUES ('P9USER', ?, 'M08.02.016.000', 'SSSN')", CR77LibLogin.HSIS.NroModulo)
                   ' With this CustomID the screen shows the reopening button, as the first
                   ' assertion checks. The Finally block clears it.
                   CR77LibLogin.HSIS.CustomID = "CST0228"
                   Try
                       Dim tela = AbreTurma()
                       Assert.True(tela.cmdReabTurma.Visible)
                       ' A user without the reopening privilege, more than five days after the class ended.
                       CR77LibLogin.HSIS.UsrNome = "P9USER" : CR77LibLogin.HSIS.UsrNivel = 1
                       ' The OK answers the Reabertura de Turma message raised by clicking the
                       ' row.
                       UI.AnswerMsgBox(DialogResult.OK)
                       Clique(tela.grPart, 1)
                       Assert.Contains("Reabertura de Turma", UI.Messages.Last())
                       Assert.False(tela.frEdicao.Enabled)
                       Assert.True(tela.cmdReabTurma.Enabled)
                       ' The support user signs in, and the class opens for editing.
                       UI.OnShownTitle("Login", Sub(f)
                                                    f.Controls("txUsuario").Text = "P9SUP"
                                                    CType(f.Controls("cmdOK"), Button).PerformClick()
                                                End Sub)
                       tela.cmdReabTurma.PerformClick()
                       Assert.Equal("P9SUP", CR77LibLogin.HSIS.UsrNome)
                       ' Dados deletes audit rows ending in P91-P9E1, so exactly one here means
                       ' this click wrote it.
                       Assert.Equal("1", Banco.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE Descricao = 'Reabertura de Turma: P91-P9E1'"))
                       Clique(tela.grPart, 1)
                       Assert.True(tela.frEdicao.Enabled)
                       ' A second click keeps the session's own user to give back.
                       tela.cmdReabTurma.PerformClick()
                       ' Leaving gives the session back to its own user.
                       Programa.Clica(tela, "SAI")
                       ' P9USER, the user before the support login, is the one restored, not
                       ' P9SUP.
                       Assert.Equal("P9USER", CR77LibLogin.HSIS.UsrNome)
                   Finally
                       ' Restoring in Finally keeps the user, level and CustomID from leaking into
                       ' later tests when an assertion fails.
                       CR77LibLogin.HSIS.UsrNome = usuario : CR77LibLogin.HSIS.UsrNivel = 0
                       CR77LibLogin.HSIS.CustomID = ""
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SelecaoColetivaInscreveEImprimeResumo()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Inscrito(9501)
                   Dim tela = AbreTurma()
                   ' The starting values differ from every expected result, so a callback that
                   ' never ran fails the assertions instead of passing them.
                   Dim lista = ""
                   Dim resumo = ""
                   Dim marcados = -1
                   Dim filtros = "?"
                   ' The callback runs when the coletiva screen shows, which happens during the
                   ' cmdSelColetiva click below. That is why the results are only asserted after
                   ' that click.
                   Na(Of f77SelPartTreinColetiva)(Sub(c)
                                                      Escolhe("P9L")
                                                      ' cmdPlist(7) is the lotação pick list, answered
                                                      ' with P9L.
                                                      c.cmdPlist(7).PerformClick()
                                                      c.cmdExecSelec.PerformClick()
                                                      ' Only people of lotação P9L are listed, so Caio of
                                                      ' P9M is absent.
                                                      For i = 0 To c.List1.ListCount - 1 : lista &= c.List1.List(i) & ";" : Next
                                                      c.cmdSelTodos.PerformClick()
                                                      c.cmdDesmarcaTodos.PerformClick()
                                                      ' After selecting all and then deselecting all,
                                                      ' SelCount must be 0.
                                                      marcados = c.List1.SelCount
                                                      ' Everything is selected again, so the inclusion
                                                      ' below takes all three.
                                                      c.cmdSelTodos.PerformClick()
                                                      ' Paulo is enrolled already: the summary tells so, and is printed.
                                                      Na(Of f76Resumo)(Sub(r)
                                                                           resumo = r.txMsg.Text
                                                                           Programa.Clica(r, "IMPRIME")
                                                                           Programa.Clica(r, "SAI")
                                                                       End Sub)
                                                      ' cmdPrograma enrols the selected people. Paulo is
                                                      ' already enrolled, so he is reported in the summary
                                                      ' screen, and Ana and Bia are added.
                                                      c.cmdPrograma.PerformClick()
                                                      ' cmdInicialFiltros clears the lotação range, so
                                                      ' both text boxes joined must be empty.
                                                      c.cmdInicialFiltros.PerformClick()
                                                      filtros = c.txLotacI.Text & c.txLotacF.Text
                                                      Programa.Clica(c, "SAI")
                                                  End Sub)
                   Programa.Clica(tela, "INCLUI")
                   tela.cmdSelColetiva.PerformClick()
                   Assert.Equal("9501 - Paulo P  -  (Ativo);9502 - Ana P  -  (Ativo);9503 - Bia P  -  (Ativo);", lista)
                   Assert.Equal(0, marcados)
                   Assert.Equal("", filtros)
                   Assert.Contains("Programação já existente! (9501 - Paulo P)", resumo)
                   Assert.Contains("Programação já existente! (9501 - Paulo P)", Impresso())
                   Assert.Equal("Paulo P,Ana P,Bia P", Coluna(tela.grPart, 1))
                   ' Paulo was enrolled through Inscrito, which writes no CRL_TREINAMENTO row.
                   ' Only the two people enrolled here appear.
                   Assert.Equal("9502;9503", Tabela("SELECT CodPessoa FROM CRL_TREINAMENTO WHERE CodCurso = 'P91' ORDER BY 1"))
                   ' Paulo plus the two new people gives eveNroParticip 3.
                   Assert.Equal("3", Banco.Valor("SELECT eveNroParticip FROM TRN_EVENTO WHERE eveCodCurso = 'P91' AND eveCodEvento = 'P9E1'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DocumentoVinculadoATurmaEAberto()
        ' The trailing "/" matters because the folder is stored as the category's path, where
        ' copies of linked files are placed.
        Dim pasta = IO.Path.Combine(IO.Path.GetTempPath(), "p9docs") & "/"
        Dim visor = IO.Path.Combine(IO.Path.GetTempPath(), "p9visor.sh")
        ' The file the save dialog will name as the document to link.
        Dim origem = IO.Path.Combine(IO.Path.GetTempPath(), "p9lista.ptx")
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Inscrito(9501)
                   ' Earlier runs' document groups, details and PTX viewer setting are removed
                   ' first, so exactly one category and one viewer exist.
                   Banco.Executa("DELETE FROM DOCUMENTO_GRUPO WHERE CodGrupo LIKE 'P9%'")
                   Banco.Executa("DELETE FROM DOCUMENTO_DETALHE WHERE CodGrupo LIKE 'P9%'")
                   Banco.Executa("DELETE FROM DOCUMENTO_PARAMETROS WHERE TipoArquivo = 'PTX'")
                   Banco.Executa("INSERT INTO DOCUMENTO_GRUPO VALUES ('P9G', 'Listas P')")
                   ' Category P9D of group P9G gives copies the prefix LP_ and stores them in the
                   ' folder above.
                   Banco.Executa("INSERT INTO DOCUMENTO_DETALHE VALUES ('P9G', 'P9D', 'LP_', 'Lista de presença', ?)", pasta)
                   ' The viewer of .PTX files copies the file it is handed.
                   IO.File.WriteAllText(visor, "#!/bin/sh" & vbLf & "cat ""$1"" > """ & visor & ".out""" & vbLf)
                   ' chmod makes the script executable; the test waits for it to finish before the
                   ' script can be run.
                   Diagnostics.Process.Start("chmod", "+x " & visor).WaitForExit()
                   ' Output from an earlier run is deleted, so the poll below sees only this
                   ' run's.
                   IO.File.Delete(visor & ".out")
                   Banco.Executa("INSERT INTO DOCUMENTO_PARAMETROS VALUES ('PTX', ?)", visor)
                   ' A new empty folder makes Single() below find exactly the one copy.
                   If IO.Directory.Exists(pasta) Then IO.Directory.Delete(pasta, True)
                   IO.Directory.CreateDirectory(pasta)
                   IO.File.WriteAllText(origem, "presença P")
                   CR77LibLogin.HSIS.CustomID = "CST0228"
                   Try
                       Dim tela = AbreTurma()
                       Dim docs As New List(Of String)
                       Na(Of f77CadDocumentoNew)(Sub(d)
                                                     ' No category chosen: the screen asks for one and links nothing.
                                                     UI.AnswerMsgBox(DialogResult.OK)
                                                     d.cmdVincula.PerformClick()
                                                     d.cboTpDoc.ListIndex = 0
                                                     ' The first category and its first document are
                                                     ' chosen for the link.
                                                     d.lstDenomDocumento.Selected(0) = True
                                                     ' The save dialog names the file, and confirms overwriting it.
                                                     Arquivo(d.cmdDialog, origem)
                                                     ' Yes then answers the overwrite confirmation, and
                                                     ' OK answers the message that follows it.
                                                     UI.AnswerMsgBox(DialogResult.Yes)
                                                     UI.AnswerMsgBox(DialogResult.OK)
                                                     d.cmdVincula.PerformClick()
                                                     For i = 0 To d.lstDocsColab.ListCount - 1 : docs.Add(d.lstDocsColab.List(i).Trim()) : Next
                                                     ' Entry 1 is the linked copy, as the assertions
                                                     ' below check. Opening it hands it to the PTX
                                                     ' viewer.
                                                     d.lstDocsColab.Selected(1) = True
                                                     d.cmdAbre.PerformClick()
                                                     Programa.Clica(d, "SAI")
                                                 End Sub)
                       tela.cmdDocumentos.PerformClick()
                       ' The category message is third from last, because the overwrite
                       ' confirmation and one more message came after it.
                       Assert.EndsWith("| Selecione a Categoria do Documento!", UI.Messages(UI.Messages.Count - 3))
                       Dim copia = IO.Directory.GetFiles(pasta).Single()
                       ' The copy's name is the prefix, course and class, then groups of eight and
                       ' six digits, with the .PTX extension.
                       Assert.Matches("LP_P91_P9E1_\d{8}_\d{6}\.PTX$", copia)
                       Assert.Equal("presença P", IO.File.ReadAllText(copia))
                       ' The heading shows the category name with each word capitalised, unlike
                       ' the stored 'Lista de presença'.
                       Assert.Equal("- Lista De Presença", docs(0))
                       Assert.StartsWith(IO.Path.GetFileName(copia), docs(1))
                       ' The viewer runs as a separate process. The test waits up to 50 times 100
                       ' ms for non-empty output before comparing it.
                       For i = 1 To 50
                           If IO.File.Exists(visor & ".out") AndAlso IO.File.ReadAllText(visor & ".out") <> "" Then Exit For
                           Threading.Thread.Sleep(100)
                       Next
                       Assert.Equal("presença P", IO.File.ReadAllText(visor & ".out"))
                   Finally
                       CR77LibLogin.HSIS.CustomID = ""
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ImprimeListaConviteFichaEDocumento()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Inscrito(9501)
                   ' A user document under DOCPARTI whose report name is rtp9cert.
                   Banco.Executa("INSERT INTO RELDOC_DETAL (rldCodIdent, rldCodDetal, rldDenominacao, rldNomeExt) VALUES ('DOCPARTI', 'P9R', 'Certificado P', 'rtp9cert')")
                   ' Output from an earlier run of rtp9cert is removed, so the refusal check below
                   ' can expect no file.
                   IO.File.Delete(IO.Path.ChangeExtension(CR77Lib.CR_f76MontaNomeExterno("rtp9cert"), ".txt"))
                   Dim tela = AbreTurma()
                   Clique(tela.grPart, 1)
                   Programa.Clica(tela, "IMPRIME")
                   ' IMPRIME opens the print screen, which is then reached through Programa.Telas.
                   Dim imp = Programa.Telas.f76ParticipanteImp
                   ' This is the class part of the selection formula that every report below
                   ' shares.
                   Dim turma = "{TRN_CURSO.crsCodEmpresa} = '001' AND {TRN_CURSO.crsCodCurso} = 'P91' AND {TRN_EVENTO.eveCodEvento} = 'P9E1'"
                   ' The attendance list of the participant chosen, the invitation and the reaction form of the class.
                   imp.optAbrang(1).Value = True
                   Programa.Clica(imp, "IMPRIME")
                   ' Carriage returns are removed so the check matches a vbLf line end whichever
                   ' ending the report wrote.
                   Assert.Contains("Seleção: " & turma & " AND {TRN_EVENTO_PARTICIP.evpCodPessoa} = 9501" & vbLf, Programa.Relatorio("rtlpre").Replace(vbCr, ""))
                   ' optAbrang(0) takes the whole class, so the invitation's selection ends right
                   ' after the class condition.
                   imp.optAbrang(0).Value = True
                   imp.optImp(1).Value = True
                   Programa.Clica(imp, "IMPRIME")
                   Dim convite = Programa.Relatorio("rtconv")
                   Assert.Contains("Seleção: " & turma & vbLf, convite.Replace(vbCr, ""))
                   Assert.Contains("IdConvite= 1", convite)
                   ' optImp(3) prints the reaction form of the class to rtfavr.
                   imp.optImp(3).Value = True
                   Programa.Clica(imp, "IMPRIME")
                   Assert.Contains("Seleção: " & turma, Programa.Relatorio("rtfavr"))
                   ' The user's document: none chosen is refused; once chosen, it is printed.
                   imp.optImp(2).Value = True
                   ' The OK answers the refusal shown when no document has been chosen.
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(imp, "IMPRIME")
                   Assert.EndsWith("Escolha o relatório ou documento.", UI.Messages.Last())
                   ' The refused print wrote no output for rtp9cert.
                   Assert.False(IO.File.Exists(IO.Path.ChangeExtension(CR77Lib.CR_f76MontaNomeExterno("rtp9cert"), ".txt")))
                   Escolhe("P9R")
                   ' cmdPLst(0) opens the document pick list, answered with P9R. Its name then
                   ' shows in txNmRel.
                   imp.cmdPLst(0).PerformClick()
                   Assert.Equal("Certificado P", imp.txNmRel.Text)
                   Programa.Clica(imp, "IMPRIME")
                   Assert.Contains("Seleção: " & turma, Programa.Relatorio("rtp9cert"))
                   Programa.Clica(imp, "SAI")
               End Sub)
    End Sub

    <Fact>
    Public Sub HistoricoDeTreinamentosDaPessoa()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   ' P9E2 gets dates here, so both classes appear in the tree with dates.
                   Banco.Executa("UPDATE TRN_EVENTO SET eveDataInicio = '2025-04-10', eveDataTermino = '2025-04-11' WHERE eveCodCurso = 'P91' AND eveCodEvento = 'P9E2'")
                   ' Costs of 150 and 50 and workloads of 8 and 4 add up to the totals checked
                   ' below: 200,00 and 12.
                   Banco.Executa("INSERT INTO TRN_HIST_TREINAMENTO (htrCodPessoa, htrCodCurso, htrCodEvento, htrCodHabilConhecim, htrCodLotacao, htrCodEmpresa, htrCodPlanoCapacitacao, htrVersaoPlano, htrRevisaoPlano, htrCusto, htrCargaHoraria)" &
                                 " VALUES (9501, 'P91', 'P9E1', 'H1', 'P9L', '001', '', 0, 0, 150, 8), (9501, 'P91', 'P9E2', 'H1', 'P9L', '001', '', 0, 0, 50, 4)")
                   Dim tela = CType(Programa.Menu("mnuTrnOpc", 4), fHistTreinam)
                   Matricula(tela.CRMATR1, 9501)
                   Dim nos As New List(Of String)
                   ' The tree's node collection is indexed from 1 to Count.
                   For k = 1 To tela.TVTrein.Nodes.Count : nos.Add(tela.TVTrein.Nodes(k).Text) : Next
                   ' The expected order is the person's root node, then the course, then its two
                   ' classes.
                   Assert.Equal("Treinamentos para Paulo P|P91-Curso P|P9E1-Turma P|P9E2-Turma sem datas", String.Join("|", nos))
                   Assert.Equal("200,00", tela.lblCustoTot.Caption)
                   Assert.Equal("12", tela.lblCHTot.Caption)
                   ' A click on a class lists its dates, lotação and cost.
                   Dim no = tela.TVTrein.Nodes("EVEP91|P9E1")
                   Dim args As New TreeNodeMouseClickEventArgs(no, MouseButtons.Left, 1, no.Bounds.Left + 3, no.Bounds.Top + 3)
                   ' OnNodeMouseClick is protected, so a left click is raised by reflection at a
                   ' point three pixels inside the node's bounds.
                   tela.TVTrein.GetType().GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tela.TVTrein, {args})
                   UI.Pump()
                   Dim linhas As New List(Of String)
                   ' Lines are trimmed, so the list items must match only after trimming.
                   For i = 0 To tela.List1.ListCount - 1 : linhas.Add(tela.List1.List(i).Trim()) : Next
                   Assert.Contains("Data   : 10/03/2025 a 11/03/2025", linhas)
                   Assert.Contains("Lotação:P9L-Lotação P", linhas)
                   Assert.Contains("Custo: 150,00  CH: 8  (PL.: 0.0) - Suplemento", linhas)
                   ' A registration nobody has empties the tree.
                   Matricula(tela.CRMATR1, 9509)
                   Assert.Equal(0, tela.TVTrein.Nodes.Count)
                   Programa.Clica(tela, "SAI")
               End Sub)
    End Sub

    ' --- rules and error paths ---

    <Fact>
    Public Sub CursoEscolhidoFicaQuandoOFocoVoltaAoBotao()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Dim tela = CType(Programa.Menu("mnuTrnOpc", 3), f76Participantes)
                   Escolhe("P91")
                   ' Only the course is picked; no class is chosen in this test.
                   tela.cmdPlist(2).PerformClick()
                   UI.Pump()
                   ' The pick list closed and its window gives the focus back to "..." (GotFocus, no Enter).
                   GetType(Control).GetMethod("OnGotFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tela.cmdPlist(2), {EventArgs.Empty})
                   Assert.Equal("P91|Curso P", tela.txCodCurso.Text & "|" & tela.lblCurso.Caption)
                   ' Moving to "..." within the screen clears the course for a new pick.
                   tela.ActiveControl = tela.txCodCurso
                   tela.ActiveControl = tela.cmdPlist(2)
                   Assert.Equal("|", tela.txCodCurso.Text & "|" & tela.lblCurso.Caption)
               End Sub)
    End Sub

    <Fact>
    Public Sub TurmaSemDatasNaoRecebeInscricao()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Dim tela = CType(Programa.Menu("mnuTrnOpc", 3), f76Participantes)
                   Escolhe("P91")
                   tela.cmdPlist(2).PerformClick()
                   Escolhe("P9E2")
                   ' The OK answers the message raised when class P9E2 with no dates is chosen.
                   UI.AnswerMsgBox(DialogResult.OK)
                   tela.cmdPlist(0).PerformClick()
                   UI.Pump()
                   Assert.EndsWith("Evento não possui data!", UI.Messages.Last())
                   ' Enrolling all the same is refused, and nothing is saved.
                   Programa.Clica(tela, "INCLUI")
                   ' The OK answers the refusal raised while Matricula presses Enter.
                   UI.AnswerMsgBox(DialogResult.OK)
                   Matricula(tela.CRMATR1, 9501)
                   Assert.EndsWith("Evento não possui datas de realização! Inclusão no evento não efetuada", UI.Messages.Last())
                   Assert.Equal("0", Banco.Valor("SELECT COUNT(*) FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso = 'P91'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ResultadoSalvoParaTodosOsParticipantes()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Inscrito(9501) : Inscrito(9502)
                   Dim tela = AbreTurma()
                   ' Row 2 is Ana, whose result is applied to everyone because chkDadosTodos is
                   ' checked.
                   Clique(tela.grPart, 2)
                   ' ListIndex 2 is saved as situation 2 and shown as "Abandonado".
                   tela.cbSituacao.ListIndex = 2
                   tela.chkDadosTodos.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                   ' Yes answers the confirmation for saving to all participants.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Abandonado,Abandonado", Coluna(tela.grPart, 2))
                   ' Inscrito wrote no CRL_TREINAMENTO rows, so saving for all writes both
                   ' people's rows here with situation 2.
                   Assert.Equal("9501|2;9502|2", Tabela("SELECT CodPessoa, Situacao FROM CRL_TREINAMENTO WHERE CodCurso = 'P91' ORDER BY 1"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SelecaoColetivaSemColaboradorNadaInclui()
        UI.Run(Sub()
                   Programa.Principal()
                   Dados()
                   Dim tela = AbreTurma()
                   ' -1 differs from every possible count, so a callback that never ran fails the
                   ' assertion.
                   Dim lista = -1
                   Na(Of f77SelPartTreinColetiva)(Sub(c)
                                                      ' A lotação with nobody, then Inclusão with the empty list.
                                                      c.txLotacI.Text = "P9X"
                                                      c.cmdExecSelec.PerformClick()
                                                      lista = c.List1.ListCount
                                                      ' The OK answers the "Nenhum Colaborador" message
                                                      ' raised by including with an empty list.
                                                      UI.AnswerMsgBox(DialogResult.OK)
                                                      c.cmdPrograma.PerformClick()
                                                      Programa.Clica(c, "SAI")
                                                  End Sub)
                   Programa.Clica(tela, "INCLUI")
                   tela.cmdSelColetiva.PerformClick()
                   Assert.Equal(0, lista)
                   Assert.EndsWith("Nenhum Colaborador foi selecionado!", UI.Messages.Last())
                   Assert.Equal("0", Banco.Valor("SELECT COUNT(*) FROM TRN_EVENTO_PARTICIP WHERE evpCodCurso = 'P91'"))
               End Sub)
    End Sub
End Class
