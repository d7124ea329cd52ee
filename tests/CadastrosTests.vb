Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Cadastros: concepts, resources, places, factors, training accounts, skills and suppliers, driven
''' from MDITrein's Cadastros menu through their screens, against MariaDB and the report stand-in.
''' </summary>
Public Class CadastrosTests
    ''' <summary>A user's click on a grid row: the cell becomes current, then Click (or DblClick).</summary>
    Private Shared Sub Clique(ByVal grid As Control, ByVal linha As Integer, Optional ByVal duplo As Boolean = False)
        ' The grid is typed as Control, so Row is set late-bound through CallByName. Row and
        ' column are set before the click so that the screen's click handler reads the chosen row
        ' from the grid's current cell. Column 0 holds the code that LinhaDe matches.
        CallByName(grid, "Row", CallType.Let, linha)
        CallByName(grid, "Col", CallType.Let, 0)
        ' OnClick and OnDoubleClick are protected members of Control, so reflection with NonPublic
        ' and Instance is needed to reach them. Invoking them raises the same Click or DoubleClick
        ' handlers a real mouse click would. When duplo is True, only the double-click handler
        ' runs, not a Click first.
        Dim m = GetType(Control).GetMethod(If(duplo, "OnDoubleClick", "OnClick"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(grid, {EventArgs.Empty})
        UI.Pump()
    End Sub

    ''' <summary>Runs act once the running answer has returned (a message box or screen opened
    ''' inside an answer is answered only then).</summary>
    Private Shared Sub Depois(ByVal f As Form, ByVal act As Action)
        ' BeginInvoke posts act to the form's message queue, so it runs only after the handler now
        ' executing has returned. Calling act directly would raise the save's message box or the
        ' next screen inside the Shown handler that is still filling the dialog.
        f.BeginInvoke(New MethodInvoker(Sub() act()))
    End Sub

    ''' <summary>The grid's rows from row 0, cells joined by "|", up to the first empty row.</summary>
    Private Shared Function Linhas(ByVal grid As VBLibrary.VB6MSFlexGrid) As List(Of String)
        ' Linhas reads each cell by moving the grid's current Row and Col and then reading Text.
        ' It therefore leaves the current cell on the last cell it read. A Clique must follow a
        ' read before a screen relies on its selection.
        Dim r As New List(Of String)
        For i = 0 To grid.Rows - 1
            grid.Row = i
            Dim celulas As New List(Of String)
            For c = 0 To grid.Cols - 1
                grid.Col = c : celulas.Add(grid.Text)
            Next
            ' The scan stops at the first row whose cells are all empty, so rows below a blank row
            ' are never returned. For example, if Rows is 6 and row 3 is blank, only rows 0 to 2
            ' come back. A row of dashes is not empty and is kept.
            If celulas.All(Function(s) s = "") Then Exit For
            r.Add(String.Join("|", celulas))
        Next
        Return r
    End Function

    ''' <summary>The grid row whose first cell is codigo (-1 when none).</summary>
    Private Shared Function LinhaDe(ByVal grid As VBLibrary.VB6MSFlexGrid, ByVal codigo As String) As Integer
        ' The match adds "|" to the code, so a search for "B1" does not hit a row starting "B10|".
        ' The index counts from row 0, the header, so it is the grid row number that Clique
        ' expects. It can only be found if no blank row stands above the row.
        Return Linhas(grid).FindIndex(Function(l) l.StartsWith(codigo & "|"))
    End Function

    ''' <summary>The rows of a query, values joined by "|".</summary>
    Private Shared Function Texto(ByVal sql As String, ParamArray valores() As Object) As String()
        ' InvariantCulture makes decimals come out with a dot, such as 150.5, whatever the
        ' thread's culture. That is why database assertions use dots while grid assertions use
        ' commas. Convert.ToString turns Nothing and DBNull into empty text, which gives the empty
        ' fields between pipes.
        Return Banco.Linhas(sql, valores).Select(Function(r) String.Join("|", r.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))).ToArray()
    End Function

    ''' <summary>Fills the concept dialog when it opens and clicks its button (codigo Nothing: editing).</summary>
    Private Shared Sub Conceito(ByVal codigo As String, ByVal categoria As Integer, ByVal nome As String, ByVal minimo As String, ByVal maximo As String)
        ' The Shown handler must be registered before the click that opens the dialog, so every
        ' caller calls Conceito first and then clicks INCLUI or EDITA.
        UI.OnShown(Of fConceitoEdita)(Sub(f)
                                          ' In this single-line If, both statements after Then are
                                          ' conditional. When editing (codigo Nothing), the code
                                          ' and the category keep whatever the dialog loaded.
                                          If codigo IsNot Nothing Then f.txCdConc.Text = codigo : f.cbConc.ListIndex = categoria
                                          f.txDesc.Text = nome : f.txNMin.Text = minimo : f.txNMax.Text = maximo
                                          ' SALVA is clicked inside the Shown handler. This works
                                          ' only for saves that raise no message box; refused
                                          ' saves use Depois instead.
                                          Programa.Clica(f, "SALVA")
                                      End Sub)
    End Sub

    <Fact>
    Public Sub ConceitosIncluiEditaExcluiEImprime()
        UI.Run(Sub()
                   Programa.Principal()
                   UI.Messages.Clear()
                   ' Every row this test creates has a code starting with B. Clearing them first
                   ' lets the test run again on the same database.
                   Banco.Executa("DELETE FROM TRN_CONCEITO WHERE conCodConceito LIKE 'B%'")
                   ' Index 4 of the mnuCadOpc menu array opens the concept screen, which is
                   ' returned typed as f76Conceitos.
                   Dim tela As f76Conceitos = Programa.Menu("mnuCadOpc", 4)
                   Conceito("B1", 1, "Bom", "5", "10")
                   Programa.Clica(tela, "INCLUI")
                   Conceito("B2", 0, "Apto", "0", "5")
                   Programa.Clica(tela, "INCLUI")
                   ' A duplicate code and an empty name are refused with the screens' messages.
                   Conceito("B1", 2, "Outro", "1", "2")
                   ' The answer to the refusal is set up before the click whose save raises it.
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "INCLUI")
                   ' Code B3 is given with the name, minimum and maximum left empty. The dialog's
                   ' validation refuses this. SALVA is deferred so its message box appears after
                   ' this handler returns, and CANCELA then closes the dialog, which a refused
                   ' save leaves open.
                   UI.OnShown(Of fConceitoEdita)(Sub(f)
                                                     f.txCdConc.Text = "B3"
                                                     UI.AnswerMsgBox(DialogResult.OK)
                                                     Depois(f, Sub()
                                                                   Programa.Clica(f, "SALVA")
                                                                   Programa.Clica(f, "CANCELA")
                                                               End Sub)
                                                 End Sub)
                   Programa.Clica(tela, "INCLUI")
                   ' Messages are kept in order as "title | text". The duplicate code B1 is
                   ' reported by the save, and the empty name by the field check.
                   Assert.Equal({"Salva | Registro já cadastrado.", "Crítica | Conteúdo inválido ou não informado."}, UI.Messages)

                   ' The row must be selected before EDITA, because EDITA works on the grid's
                   ' current row.
                   Clique(tela.Grid1, LinhaDe(tela.Grid1, "B1"))
                   Conceito(Nothing, 0, "Muito bom", "6", "10")
                   Programa.Clica(tela, "EDITA")
                   Clique(tela.Grid1, LinhaDe(tela.Grid1, "B2"))
                   ' Deletion asks for confirmation, and it goes ahead only on Yes.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   ' The stored row holds the code, the category index, the name, the
                   ' interpretation text built from the new minimum 6 and maximum 10, and the two
                   ' bounds. B2 is gone.
                   Assert.Equal({"B1|1|Muito bom|>= 6 e < 10|6|10"}, Texto("SELECT * FROM TRN_CONCEITO WHERE conCodConceito LIKE 'B%'"))
                   Assert.Equal(-1, LinhaDe(tela.Grid1, "B2"))

                   ' A concept deleted meanwhile is not updated: the screen says so.
                   Clique(tela.Grid1, LinhaDe(tela.Grid1, "B1"))
                   ' The row is deleted outside the screen after it was selected. The save that
                   ' follows must find it missing rather than write it back.
                   Banco.Executa("DELETE FROM TRN_CONCEITO WHERE conCodConceito = 'B1'")
                   Conceito(Nothing, 0, "Ótimo", "6", "10")
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "EDITA")
                   Assert.Equal("Salva | Registro não cadastrado.", UI.Messages.Last())

                   Programa.Clica(tela, "IMPRIME")
                   ' The concept report receives the company name as formula 0.
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", Programa.Relatorio("rtconc"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ConceitosIncluiOCliqueNoMinimoChegaAoCampoNaoAMoldura()
        UI.Run(Sub()
                   Programa.Principal()
                   Dim tela As f76Conceitos = Programa.Menu("mnuCadOpc", 4)
                   Dim alcancado As Control = Nothing
                   UI.OnShown(Of fConceitoEdita)(Sub(f)
                                                     ' The frame (Shape1) lies under the box, as VB6 drew it.
                                                     Dim centro = f.txNMin.Location + New Drawing.Size(f.txNMin.Size.Width \ 2, f.txNMin.Size.Height \ 2)
                                                     alcancado = f.GetChildAtPoint(centro)
                                                     Programa.Clica(f, "CANCELA")
                                                 End Sub)
                   Programa.Clica(tela, "INCLUI")
                   ' The null-conditional access turns "no child there" into a failed comparison
                   ' with Nothing instead of an exception.
                   Assert.Equal("txNMin", alcancado?.Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConceitosMostraAsLinhasDoBancoPorCategoriaECodigo()
        UI.Run(Sub()
                   Programa.Principal()
                   Banco.Executa("DELETE FROM TRN_CONCEITO WHERE conCodConceito LIKE 'B%'")
                   ' The three rows are inserted in reverse code order and across two categories,
                   ' 4 and 5. The expected grid order therefore proves the screen sorts by
                   ' category and then by code, not by insertion.
                   Banco.Executa("INSERT INTO TRN_CONCEITO VALUES ('B3', 5, 'Apto', '< 5,00', 0, 5), ('B2', 4, 'Regular', '>= 5,00 e < 7,00', 5, 7), ('B1', 4, 'Bom', '>= 7,00 e < 10,00', 7, 10)")
                   Dim tela As f76Conceitos = Programa.Menu("mnuCadOpc", 4)
                   Dim todas = Linhas(tela.Grid1)
                   Assert.Equal("Código|Escala|Conceito|Mínimo|Máximo|Interpretação", todas(0))
                   ' Between categories the grid draws a line of dashes (other rows may stand between).
                   Dim separador = String.Join("|", Enumerable.Repeat(New String("-"c, 50), 6))
                   Dim nossas As New List(Of String)
                   For Each l In todas.Skip(1)
                       ' Only B rows are kept, plus a separator that follows a kept row and is not
                       ' directly after another kept separator. Separators that frame other data's
                       ' categories at the start, or repeat, are dropped.
                       If l.StartsWith("B") OrElse (l = separador AndAlso nossas.Count > 0 AndAlso nossas.Last() <> separador) Then nossas.Add(l)
                   Next
                   ' Category 4 is shown as AVL3 and category 5 as DIAG. The bounds are shown with
                   ' two decimals and a comma. Within category 4, B1 comes before B2 by code.
                   Assert.Equal({"B1|AVL3|Bom|7,00|10,00|>= 7,00 e < 10,00", "B2|AVL3|Regular|5,00|7,00|>= 5,00 e < 7,00", separador, "B3|DIAG|Apto|0,00|5,00|< 5,00"}, nossas)
               End Sub)
    End Sub

    ''' <summary>Fills the resource dialog when it opens and clicks SALVA (codigo Nothing: editing;
    ''' "": the refusal is answered and the dialog cancelled).</summary>
    Private Shared Sub Recurso(ByVal codigo As String, ByVal reutilizavel As Boolean, ByVal nome As String, ByVal qtd As String, ByVal valor As String)
        UI.OnShown(Of fRecursoEdita)(Sub(f)
                                         ' Option index 1 marks a reusable resource and index 0 a
                                         ' consumable. As in Conceito, both settings happen only
                                         ' when a code is given.
                                         If codigo IsNot Nothing Then f.txCdRec.Text = codigo : f.optTipo(If(reutilizavel, 1, 0)).Value = True
                                         f.txDescRec.Text = nome : f.txQtd.Text = qtd : f.txVlrUnit.Text = valor
                                         ' Nothing (editing) and a non-empty code save directly
                                         ' and return. Only the empty code falls through to the
                                         ' refused path, with its answer and a deferred SALVA then
                                         ' CANCELA.
                                         If codigo Is Nothing OrElse codigo.Length > 0 Then Programa.Clica(f, "SALVA") : Return
                                         UI.AnswerMsgBox(DialogResult.OK)
                                         Depois(f, Sub()
                                                       Programa.Clica(f, "SALVA")
                                                       Programa.Clica(f, "CANCELA")
                                                   End Sub)
                                     End Sub)
    End Sub

    <Fact>
    Public Sub RecursosComMovimentacaoEImpressao()
        UI.Run(Sub()
                   Programa.Principal()
                   UI.Messages.Clear()
                   Banco.Executa("DELETE FROM TRN_RECURSO WHERE recCodRecurso LIKE 'B%'")
                   ' Movements of B resources are cleared too, because the movement assertions
                   ' count every row for those codes.
                   Banco.Executa("DELETE FROM TRN_MOVIM_RECURSO WHERE tmrCodRecurso LIKE 'B%'")
                   Dim tela As fRecursos = Programa.Menu("mnuCadOpc", 6)
                   Recurso("B1", False, "Apostila", "10", "2,5")
                   Programa.Clica(tela, "INCLUI")
                   Recurso("B2", True, "Projetor", "1", "900")
                   Programa.Clica(tela, "INCLUI")
                   ' An empty code triggers the screen's own check before any database write,
                   ' giving "Informe o código do recurso."
                   Recurso("", False, "Sem código", "1", "1")
                   Programa.Clica(tela, "INCLUI")
                   Assert.Equal({"Crítica | Informe o código do recurso."}, UI.Messages)
                   Clique(tela.Grid1, LinhaDe(tela.Grid1, "B2"))
                   Recurso(Nothing, True, "Projetor multimídia", "2", "950")
                   Programa.Clica(tela, "EDITA")
                   ' A saved edit releases the row: the next edit needs a click that reads it again.
                   Assert.False(Programa.Botao(tela, "EDITA").Enabled)
                   Clique(tela.Grid1, LinhaDe(tela.Grid1, "B2"))
                   ' B2 was created as reusable, and with it selected the movements button is
                   ' disabled.
                   Assert.False(tela.cmdMovimento.Enabled)
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal(-1, LinhaDe(tela.Grid1, "B2"))

                   ' A consumable's entries and exits change its stock; an entry sets its price.
                   Clique(tela.Grid1, LinhaDe(tela.Grid1, "B1"))
                   ' The movements screen opens for the consumable B1, the row selected just
                   ' above.
                   tela.cmdMovimento.PerformClick()
                   UI.Pump()

                   Dim mov = Application.OpenForms.OfType(Of fRecursosMovimento).First()
                   ' This dialog is left at its default movement type, which is stored as type 0
                   ' (Entrada). It records 5 units at price 3.
                   UI.OnShown(Of fRecursoMovimEdita)(Sub(f)
                                                         f.txeDataMov.Text = "10/03/2024"
                                                         f.txQtd.Text = "5" : f.txPreco.Text = "3" : f.txDocum.Text = "NF 1"
                                                         Programa.Clica(f, "SALVA")
                                                     End Sub)
                   Programa.Clica(mov, "INCLUI")
                   UI.OnShown(Of fRecursoMovimEdita)(Sub(f)
                                                         ' Option index 1 makes this movement an exit, stored
                                                         ' as type 1, for 4 units with no price typed.
                                                         f.optTpMov(1).Value = True
                                                         f.txeDataMov.Text = "12/03/2024"
                                                         f.txQtd.Text = "4" : f.txDocum.Text = "Req 7"
                                                         Programa.Clica(f, "SALVA")
                                                     End Sub)
                   Programa.Clica(mov, "INCLUI")
                   ' This third handler answers the double-click below, which opens the entry for
                   ' editing. Only the document is changed.
                   UI.OnShown(Of fRecursoMovimEdita)(Sub(f)
                                                         f.txDocum.Text = "NF 1/A"
                                                         Programa.Clica(f, "SALVA")
                                                     End Sub)
                   ' The double-click targets the row containing "Entrada", the entry saved first.
                   ' Its document becomes "NF 1/A".
                   Clique(mov.Grid1, Linhas(mov.Grid1).FindIndex(Function(l) l.Contains("Entrada")), True)
                   ' Both movements carry launch number 1 and the logged-in responsible. The exit
                   ' stores price 0. The dates are stored at midnight, in the order typed
                   ' day/month/year.
                   Assert.Equal({"001|B1|2024-03-10 00:00:00|0|1|5|3|NF 1/A|ADMIN", "001|B1|2024-03-12 00:00:00|1|1|4|0|Req 7|ADMIN"},
                                Texto("SELECT tmrCodEmpresa, tmrCodRecurso, DATE_FORMAT(tmrDataMovimento, '%Y-%m-%d %T'), tmrTipoMovimento, tmrNroLancamento, tmrQuantidade, tmrPreco, tmrDocumento, tmrResponsavel FROM TRN_MOVIM_RECURSO WHERE tmrCodRecurso LIKE 'B%' ORDER BY tmrDataMovimento"))
                   ' The stock goes from 10, plus 5 in, minus 4 out, to 11. The unit price goes
                   ' from 2,5 to 3, the entry's price. The exit and the edit change neither.
                   Assert.Equal({"001|B1|Apostila|11|3|C"}, Texto("SELECT * FROM TRN_RECURSO WHERE recCodRecurso LIKE 'B%'"))
                   Programa.Clica(mov, "SAI")

                   ' Movements of the resource last selected, from a date (a selected row disables
                   ' printing until it is released).
                   Clique(tela.Grid1, LinhaDe(tela.Grid1, "B1"))
                   ' A selected row keeps printing disabled, so CANCELA releases it first. The
                   ' print screen still uses B1, the resource last selected.
                   Programa.Clica(tela, "CANCELA")
                   Programa.Clica(tela, "IMPRIME")
                   Dim imp = Application.OpenForms.OfType(Of f76RecursosImprime).First()
                   ' opRecMov(2) picks the movements report, and optOpc(1) restricts it to one
                   ' resource. The start date typed day/month/year appears in the selection as
                   ' Date(year,month,day).
                   imp.opRecMov(2).Value = True
                   imp.txeDataInicio.Text = "01/03/2024"
                   imp.optOpc(1).Value = True
                   Programa.Clica(imp, "IMPRIME")
                   Assert.Contains("Seleção: {TRN_RECURSO.recCodEmpresa} = '001' AND {TRN_MOVIM_RECURSO.tmrDataMovimento} >= Date(2024,3,1) AND {TRN_RECURSO.recCodRecurso} = 'B1'", Programa.Relatorio("rtrcmv"))
               End Sub)
    End Sub

    ''' <summary>A user's click on the label of a tree's node.</summary>
    Private Shared Sub CliqueNo(ByVal tree As VBLibrary.VB6TreeView, ByVal chave As String)
        ' The node is found by its key, not its text. It is selected before the click so the
        ' screen's handler sees it as the selected node.
        Dim no As TreeNode = tree.Nodes(chave)
        tree.SelectedNode = no
        ' The point lies two pixels inside the node's label and halfway down it, so it falls on
        ' the text and not on the expand sign or the indent.
        Dim p = New Drawing.Point(no.Bounds.Left + 2, no.Bounds.Top + no.Bounds.Height \ 2)
        ' OnNodeMouseClick is protected on TreeView and is reached through reflection. The
        ' arguments describe a single left click at that point.
        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(tree, {New TreeNodeMouseClickEventArgs(no, MouseButtons.Left, 1, p.X, p.Y)})
        UI.Pump()
    End Sub

    ''' <summary>Fills the place dialog (codigo Nothing: editing) and saves; then, for an outside
    ''' place, its data through Dados do Local; then closes it.</summary>
    Private Shared Sub Local(ByVal codigo As String, ByVal nome As String, ByVal externo As Boolean, Optional ByVal rua As String = Nothing)
        UI.OnShown(Of fLocalEdita)(Sub(f)
                                       ' Option index 1 marks an outside place. The code and the
                                       ' option are set only when including.
                                       If codigo IsNot Nothing Then f.txCdLocal.Text = codigo : f.optLocal(If(externo, 1, 0)).Value = True
                                       ' Area, capacity and cost are always the same. The cost is
                                       ' typed with a decimal comma, "150,5", and is read back
                                       ' from the database as 150.5.
                                       f.txDenom.Text = nome : f.txArea.Text = "30" : f.txCapacid.Text = "20" : f.txCusto.Text = "150,5"
                                       Programa.Clica(f, "SALVA")
                                       ' Only when a street is given is the Dados do Local dialog
                                       ' opened after the save. Its handler is registered before
                                       ' the button click that opens it.
                                       If rua IsNot Nothing Then
                                           UI.OnShown(Of fLocalDados)(Sub(d)
                                                                          d.txProp.Text = "Hotel B" : d.txRua.Text = rua : d.txNro.Text = "10"
                                                                          d.txMunic.Text = "Campinas" : d.txTel.Text = "1234"
                                                                          ' The state pick list is answered with SP. That
                                                                          ' handler is registered before cmdPlist is clicked
                                                                          ' in the deferred block.
                                                                          Escolhe("SP")
                                                                          ' Deferred so the pick list and the saves open after
                                                                          ' this Shown handler has returned. SAI then closes
                                                                          ' the data dialog.
                                                                          Depois(d, Sub()
                                                                                        d.cmdPlist.PerformClick()
                                                                                        Programa.Clica(d, "SALVA")
                                                                                        Programa.Clica(d, "SAI")
                                                                                    End Sub)
                                                                      End Sub)
                                           ' Deferred on the place dialog: it opens the data
                                           ' dialog only after the place's save, so the place row
                                           ' already exists, and then closes the place dialog.
                                           Depois(f, Sub()
                                                         f.cmdDadosLocal.PerformClick()
                                                         Programa.Clica(f, "SAI")
                                                     End Sub)
                                       Else
                                           Programa.Clica(f, "SAI")
                                       End If
                                   End Sub)
    End Sub

    <Fact>
    Public Sub LocaisComDadosDoLocalEImpressao()
        UI.Run(Sub()
                   Programa.Principal()
                   UI.Messages.Clear()
                   Banco.Executa("DELETE FROM TRN_LOCAL WHERE locCodLocal LIKE 'B%'")
                   Banco.Executa("DELETE FROM TRN_DADO_LOCAL WHERE tdlCodLocal LIKE 'B%'")
                   ' SP is deleted and re-inserted so that the state pick list holds exactly one
                   ' SP row, with a known name.
                   Banco.Executa("DELETE FROM ESTADO WHERE cadCodDetAssunto = 'SP'")
                   Banco.Executa("INSERT INTO ESTADO (cadCodDetAssunto, cadDenominacao) VALUES ('SP', 'São Paulo')")
                   Dim tela As fLocalGuia = Programa.Menu("mnuCadOpc", 7)
                   Local("B1", "Sala 1", False)
                   Programa.Clica(tela, "INCLUI")
                   Local("B2", "Hotel", True, "Rua A")
                   Programa.Clica(tela, "INCLUI")
                   ' A code already kept is refused (the dialog stays in include mode and is cancelled).
                   UI.OnShown(Of fLocalEdita)(Sub(f)
                                                  f.txCdLocal.Text = "B1" : f.txDenom.Text = "Outra"
                                                  UI.AnswerMsgBox(DialogResult.OK)
                                                  Depois(f, Sub()
                                                                Programa.Clica(f, "SALVA")
                                                                Programa.Clica(f, "CANCELA")
                                                            End Sub)
                                              End Sub)
                   Programa.Clica(tela, "INCLUI")
                   Assert.Equal({"Salva | Registro já cadastrado."}, UI.Messages)
                   ' The sixth column holds 0 for an inside place and 1 for an outside one. The
                   ' last column is empty for both.
                   Assert.Equal({"B1|Sala 1|30|20|150.5|0|", "B2|Hotel|30|20|150.5|1|"}, Texto("SELECT * FROM TRN_LOCAL WHERE locCodLocal LIKE 'B%' ORDER BY 1"))
                   ' Only the outside place B2 has a data row, holding what Local typed and the
                   ' state picked from the list.
                   Assert.Equal({"B2|Hotel B|Rua A|10|||Campinas|SP||1234|"}, Texto("SELECT * FROM TRN_DADO_LOCAL WHERE tdlCodLocal LIKE 'B%'"))

                   ' The tree lists the places by code, or by name.
                   Dim nos = Function() tela.TWLocais.Nodes("Root").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).Where(Function(t) t.StartsWith("B")).ToArray()
                   Assert.Equal({"B1 - Sala 1", "B2 - Hotel"}, nos())
                   ' Ordering by name puts "Hotel" before "Sala 1", which reverses the code order.
                   tela.optOrdem(1).Value = True
                   UI.Pump()
                   Assert.Equal({"B2 - Hotel", "B1 - Sala 1"}, nos())

                   ' Place nodes are keyed by "L" followed by the place code.
                   CliqueNo(tela.TWLocais, "LB1")
                   Local(Nothing, "Sala 1 (térreo)", False)
                   Programa.Clica(tela, "EDITA")
                   CliqueNo(tela.TWLocais, "LB2")
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal({"B1|Sala 1 (térreo)|30|20|150.5|0|"}, Texto("SELECT * FROM TRN_LOCAL WHERE locCodLocal LIKE 'B%'"))
                   ' Deleting place B2 also removed its data row.
                   Assert.Empty(Texto("SELECT * FROM TRN_DADO_LOCAL WHERE tdlCodLocal LIKE 'B%'"))

                   ' A place deleted by someone else while it is being edited is not saved.
                   CliqueNo(tela.TWLocais, "LB1")
                   ' The record is deleted after the dialog has opened and loaded it. SALVA is
                   ' then refused with "Registro não cadastrado.", CANCELA ends the edit mode and
                   ' SAI closes the dialog.
                   UI.OnShown(Of fLocalEdita)(Sub(f)
                                                  Banco.Executa("DELETE FROM TRN_LOCAL WHERE locCodLocal = 'B1'")
                                                  f.txDenom.Text = "Sala 2"
                                                  UI.AnswerMsgBox(DialogResult.OK)
                                                  Depois(f, Sub()
                                                                Programa.Clica(f, "SALVA")
                                                                Programa.Clica(f, "CANCELA")
                                                                Programa.Clica(f, "SAI")
                                                            End Sub)
                                              End Sub)
                   Programa.Clica(tela, "EDITA")
                   Assert.Equal("Salva | Registro não cadastrado.", UI.Messages.Last())

                   ' The use of the place last chosen, in a date range.
                   Programa.Clica(tela, "IMPRIME")
                   Dim imp = Application.OpenForms.OfType(Of f76LocalImprime).First()
                   imp.optTipoEmissao(1).Value = True
                   imp.optOpc2(1).Value = True
                   imp.mskdtIniCorrente.Text = "01/03/2024" : imp.mskdtFimCorrente.Text = "31/03/2024"
                   Programa.Clica(imp, "IMPRIME")
                   Assert.Contains("Seleção: {TRN_LOCAL.locCodLocal} = 'B1' AND  {TRN_EVENTO.EVEDATAINICIO} in Date(2024,3,1) to  Date(2024,3,31)", Programa.Relatorio("rtuloc"))
               End Sub)
    End Sub

    <Fact>
    Public Sub LocaisMostraCadaBotaoDaBarraDentroDaTela()
        UI.Run(Sub()
                   Programa.Principal()
                   Dim tela As fLocalGuia = Programa.Menu("mnuCadOpc", 7)
                   Assert.True(Programa.Botao(tela, "IMPRIME").Visible)
                   For Each chave In {"SAI", "INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "IMPRIME", "ORDCOD", "ORDNOME"}
                       Dim b = Programa.Botao(tela, chave)
                       ' The button's bounds are mapped to screen coordinates and then into the
                       ' form's client coordinates, and must fall wholly inside the client area.
                       ' Hidden buttons are skipped, and the failing key is passed as the message.
                       If b.Visible Then Assert.True(tela.ClientRectangle.Contains(tela.RectangleToClient(b.RectangleToScreen(b.ClientRectangle))), chave)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub FatoresEGrausNoGerenciadorDeFatores()
        UI.Run(Sub()
                   Programa.Principal()
                   UI.Messages.Clear()
                   ' Grades are removed first, then factors, then groups, so no rows are left
                   ' pointing at rows already removed.
                   Banco.Executa("DELETE FROM CAD_FATOR_GRAU WHERE CodFator LIKE 'B%'")
                   Banco.Executa("DELETE FROM CAD_FATOR WHERE CodFator LIKE 'B%'")
                   Banco.Executa("DELETE FROM CAD_GRUPO_FATOR WHERE CodGrupoFator LIKE 'B%'")
                   Banco.Executa("INSERT INTO CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo) VALUES ('B1', 'Comportamento')")
                   ' The factors dialog opens from menu index 9 below. Its whole scenario runs
                   ' inside this Shown handler, and the last two clicks are deferred.
                   UI.OnShown(Of CRFatorMgr80.FatoresDialogo)(
                       Sub(d)
                           ' The group list's items begin with the group code followed by a space,
                           ' so "B1 " picks the inserted group and not, for example, B10.
                           d.cbGrupo.SelectedIndex = d.cbGrupo.Items.Cast(Of String)().ToList().FindIndex(Function(g) g.StartsWith("B1 "))
                           d.txCodFator.Text = "BF1" : d.txDenominacao.Text = "Liderança" : d.cmdSalvaFator.PerformClick()
                           d.txCodFator.Text = "BF2" : d.txDenominacao.Text = "Comunicação" : d.cmdSalvaFator.PerformClick()
                           ' Selecting BF1, the first item in the list, before saving makes the
                           ' save rename that factor instead of adding another.
                           d.lvFatores.Items(0).Selected = True
                           d.txDenominacao.Text = "Liderança de equipe" : d.cmdSalvaFator.PerformClick()
                           ' Grades are saved for the factor selected at this point, BF1, with
                           ' orders 1 to 3.
                           d.txOrdem.Text = "1" : d.txDescricao.Text = "Básico" : d.cmdSalvaGrau.PerformClick()
                           d.txOrdem.Text = "2" : d.txDescricao.Text = "Pleno" : d.cmdSalvaGrau.PerformClick()
                           d.txOrdem.Text = "3" : d.txDescricao.Text = "Sênior" : d.cmdSalvaGrau.PerformClick()
                           ' Item 2 is the third grade, "Sênior". Its deletion raises no message,
                           ' because only the factor deletion appears in the messages.
                           d.lvGraus.Items(2).Selected = True
                           d.cmdExcluiGrau.PerformClick()
                           d.lvFatores.Items(1).Selected = True
                           ' Deleting factor BF2 asks for confirmation, so the answer is set up
                           ' first and the click is deferred past this handler.
                           UI.AnswerMsgBox(DialogResult.Yes)
                           Depois(d, Sub()
                                         d.cmdExcluiFator.PerformClick()
                                         d.cmdFecha.PerformClick()
                                     End Sub)
                       End Sub)
                   Programa.Menu("mnuCadOpc", 9)
                   Assert.Equal({"Confirmação | Exclui o fator BF2 e seus graus?"}, UI.Messages)
                   ' BF1 keeps its group and its new name. BF2 and its grades are gone.
                   Assert.Equal({"BF1|B1|Liderança de equipe"}, Texto("SELECT CodFator, CodGrupoFator, DenominacaoFator FROM CAD_FATOR WHERE CodFator LIKE 'B%'"))
                   Assert.Equal({"BF1|1|Básico", "BF1|2|Pleno"}, Texto("SELECT CodFator, OrdemGrau, DescricaoGrau FROM CAD_FATOR_GRAU WHERE CodFator LIKE 'B%' ORDER BY OrdemGrau"))
               End Sub)
    End Sub

    ''' <summary>Fills the account dialog (numero Nothing: editing), saves and closes it; a refused
    ''' number is answered and the dialog cancelled.</summary>
    Private Shared Sub Conta(ByVal numero As String, ByVal nome As String, ByVal despesa As Boolean, Optional ByVal recusada As Boolean = False)
        UI.OnShown(Of fContaTreinamEdita)(Sub(f)
                                              If numero IsNot Nothing Then f.txNroLancamento.Text = numero
                                              ' When editing, numero is Nothing and "3.1." &
                                              ' Nothing gives "3.1.", which is then saved as the
                                              ' accounting account.
                                              f.txDescricao.Text = nome : f.opTipo(If(despesa, 1, 0)).Value = True : f.txContaContabil.Text = "3.1." & numero
                                              ' An accepted account is saved and the dialog closed
                                              ' at once. A refused one falls through to answer the
                                              ' message, with SALVA and CANCELA deferred.
                                              If Not recusada Then Programa.Clica(f, "SALVA") : Programa.Clica(f, "SAI") : Return
                                              UI.AnswerMsgBox(DialogResult.OK)
                                              Depois(f, Sub()
                                                            Programa.Clica(f, "SALVA")
                                                            Programa.Clica(f, "CANCELA")
                                                        End Sub)
                                          End Sub)
    End Sub

    <Fact>
    Public Sub ContasTreinamento()
        UI.Run(Sub()
                   Programa.Principal()
                   UI.Messages.Clear()
                   ' Test accounts use numbers 9200 to 9299, which these deletes and queries are
                   ' limited to.
                   Banco.Executa("DELETE FROM TRN_CONTA_TREINAMENTO WHERE tctNroLancamento BETWEEN 9200 AND 9299")
                   Dim tela As f76ContaTreinamento = Programa.Menu("mnuCadOpc", 11)
                   Conta("9201", "B Passagens", True)
                   Programa.Clica(tela, "INCLUI")
                   Conta("9202", "B Inscrições", False)
                   Programa.Clica(tela, "INCLUI")
                   ' Number 2 is refused with "Nro. Conta Reservado!" before anything is saved.
                   Conta("2", "B Reservada", False, True)
                   Programa.Clica(tela, "INCLUI")
                   Assert.Equal({"Crítica | Nro. Conta Reservado!"}, UI.Messages)
                   ' The grid shows a cost account (despesa True) as D/Despesa and the other as
                   ' R/Receita.
                   Assert.Equal({"9201|B Passagens|D|Despesa|3.1.9201", "9202|B Inscrições|R|Receita|3.1.9202"}, Linhas(tela.Grid1).Where(Function(l) l.StartsWith("92")))

                   Clique(tela.Grid1, LinhaDe(tela.Grid1, "9201"))
                   Conta(Nothing, "B Passagens aéreas", True)
                   Programa.Clica(tela, "EDITA")
                   Clique(tela.Grid1, LinhaDe(tela.Grid1, "9202"))
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   ' After the edit the stored type column is 2 and the account is "3.1.". The
                   ' edit passed numero Nothing (see Conta). 9202 has been deleted.
                   Assert.Equal({"9201|B Passagens aéreas|2|3.1."}, Texto("SELECT * FROM TRN_CONTA_TREINAMENTO WHERE tctNroLancamento BETWEEN 9200 AND 9299"))

                   Programa.Clica(tela, "IMPRIME")
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", Programa.Relatorio("rtcttr"))
               End Sub)
    End Sub

    ''' <summary>Picks the row of code codigo in the pick list when it opens.</summary>
    Private Shared Sub Escolhe(ByVal codigo As String)
        UI.OnShown(Of CRPLst80.PLLista)(Sub(pl)
                                            ' First throws if no item has that exact text, so a
                                            ' missing code in the pick list fails the test at this
                                            ' point.
                                            pl.Lista.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = codigo).Selected = True
                                            pl.Seleciona.PerformClick()
                                        End Sub)
    End Sub

    <Fact>
    Public Sub HabilidadesDeGrupoDeFatoresELocais()
        UI.Run(Sub()
                   Programa.Principal()
                   UI.Messages.Clear()
                   Banco.Executa("DELETE FROM HABILID WHERE cadCodDetAssunto LIKE 'B%'")
                   Banco.Executa("DELETE FROM CAD_FATOR WHERE CodFator LIKE 'B%'")
                   Banco.Executa("DELETE FROM CAD_GRUPO_FATOR WHERE CodGrupoFator LIKE 'B%'")
                   Banco.Executa("DELETE FROM NIVELCUR WHERE cadCodDetAssunto LIKE 'B%'")
                   Banco.Executa("INSERT INTO CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo) VALUES ('B1', 'Comportamento')")
                   Banco.Executa("INSERT INTO CAD_FATOR (CodGrupoFator, CodFator, DenominacaoFator) VALUES ('B1', 'BF1', 'Liderança')")
                   Banco.Executa("INSERT INTO NIVELCUR (cadCodDetAssunto, cadDenominacao) VALUES ('BN', 'Avançado')")
                   Dim tela As f76Habilidades = Programa.Menu("mnuCadOpc", 13)

                   ' A skill from a factor group: the group, then its factor in the factors manager, and a level.
                   Programa.Clica(tela, "INCLUI")
                   ' Escolhe and the factors handler answer the dialogs opened by cmdPLst(0): the
                   ' group pick list, then its factor BF1 in the factors manager.
                   Escolhe("B1")
                   UI.OnShown(Of CRFatorMgr80.FatoresDialogo)(Sub(d)
                                                                  d.lvFatores.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "BF1").Selected = True
                                                                  d.cmdSeleciona.PerformClick()
                                                              End Sub)
                   tela.cmdPLst(0).PerformClick()
                   Escolhe("BN")
                   ' cmdPLst(1) opens the level pick list, which is answered with BN.
                   tela.cmdPLst(1).PerformClick()
                   Programa.Clica(tela, "SALVA")
                   ' A local skill; one without a name is refused.
                   Programa.Clica(tela, "INCLUI")
                   tela.txCodHabil.Text = "BH2" : tela.txDenom.Text = "Planilhas"
                   Programa.Clica(tela, "SALVA")
                   Programa.Clica(tela, "INCLUI")
                   ' The name is typed and then cleared, so the screen sees an emptied field
                   ' rather than one never filled. The save is then refused with "Informe a
                   ' descrição."
                   tela.txCodHabil.Text = "BH3" : tela.txDenom.Text = "X" : tela.txDenom.Text = ""
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "SALVA")
                   Programa.Clica(tela, "CANCELA")
                   Assert.Equal({"Crítica | Informe a descrição."}, UI.Messages)
                   ' The factor skill stores level BN, flag 1, its group B1 and the group's name.
                   ' The local skill stores flag 0 and empty level and group.
                   Assert.Equal({"BF1|Liderança|BN|1|B1|Comportamento", "BH2|Planilhas||0||"}, Texto("SELECT * FROM HABILID WHERE cadCodDetAssunto LIKE 'B%' ORDER BY 1"))
                   ' The tree holds the skills under their groups, the local ones under "Local".
                   Assert.Equal("BF1 - Liderança", tela.TWHabil.Nodes("%B1*BF1").Text)
                   Assert.Equal("Local - Cadastrada via Módulo de Treinamento", tela.TWHabil.Nodes("%Local*BH2").Parent.Text)

                   ' Clicking the node puts the skill into the form, so the new name is saved
                   ' without pressing EDITA.
                   CliqueNo(tela.TWHabil, "%Local*BH2")
                   tela.txDenom.Text = "Planilhas eletrônicas"
                   Programa.Clica(tela, "SALVA")
                   CliqueNo(tela.TWHabil, "%B1*BF1")
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Equal({"BH2|Planilhas eletrônicas||0||"}, Texto("SELECT * FROM HABILID WHERE cadCodDetAssunto LIKE 'B%'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub FornecedoresComPortfolioDoClienteCST0139()
        UI.Run(Sub()
                   Programa.Principal()
                   UI.Messages.Clear()
                   Banco.Executa("DELETE FROM TRN_FORNECEDOR WHERE frnCodPrestador LIKE 'B%'")
                   Banco.Executa("DELETE FROM TRN_FORNECEDOR_PORTFOLIO WHERE prtCodPrestador LIKE 'B%'")
                   Banco.Executa("DELETE FROM ESTADO WHERE cadCodDetAssunto = 'SP'")
                   Banco.Executa("INSERT INTO ESTADO (cadCodDetAssunto, cadDenominacao) VALUES ('SP', 'São Paulo')")
                   ' The menu offers suppliers only when the program starts for the customer CST0139.
                   Assert.False(Programa.Telas.MDITrein.mnuCadOpc(14).Available)
                   ' Everything in this block runs with the program started for CST0139, the only
                   ' case where the menu item is available.
                   Programa.ComoCliente("CST0139", Sub()
                       Assert.True(Programa.Telas.MDITrein.mnuCadOpc(14).Available)
                       UI.Messages.Clear()
                       Dim tela As f77Fornecedor = Programa.Menu("mnuCadOpc", 14)
                       Programa.Clica(tela, "INCLUI")
                       tela.txCodigo.Text = "BF1" : tela.txNome.Text = "Treina Ltda" : tela.txCNPJ.Text = "12.345.678/0001-90" : tela.txMunicipio.Text = "Campinas"
                       Escolhe("SP")
                       ' cmdPL(0) opens the state pick list, which the handler registered just
                       ' above answers with SP.
                       tela.cmdPL(0).PerformClick()
                       Programa.Clica(tela, "SALVA")
                       Programa.Clica(tela, "INCLUI")
                       tela.txCodigo.Text = "BF2" : tela.txNome.Text = "Cursos SA"
                       Programa.Clica(tela, "SALVA")
                       Programa.Clica(tela, "INCLUI")
                       ' BF3 has no name, so the save is refused with "Informe a denominação." and
                       ' CANCELA leaves include mode.
                       tela.txCodigo.Text = "BF3"
                       UI.AnswerMsgBox(DialogResult.OK)
                       Programa.Clica(tela, "SALVA")
                       Programa.Clica(tela, "CANCELA")
                       Clique(tela.Grid1, LinhaDe(tela.Grid1, "BF1"))
                       Programa.Clica(tela, "EDITA")
                       tela.txNome.Text = "Treina Consultoria Ltda"
                       Programa.Clica(tela, "SALVA")
                       Clique(tela.Grid1, LinhaDe(tela.Grid1, "BF2"))
                       UI.AnswerMsgBox(DialogResult.Yes)
                       Programa.Clica(tela, "EXCLUI")
                       Assert.Equal({"Crítica | Informe a denominação.", "Confirmação | Confirma a exclusão do registro selecionado?"}, UI.Messages)
                       ' Only BF1 remains in the grid, with its edited name. BF2 was deleted after
                       ' confirmation.
                       Assert.Equal({"BF1|Treina Consultoria Ltda"}, Linhas(tela.Grid1).Where(Function(l) l.StartsWith("B")))
                       Assert.Equal({"BF1|Treina Consultoria Ltda|12.345.678/0001-90|Campinas|SP"},
                                    Texto("SELECT frnCodPrestador, frnRazaoSocial, frnCGCCompleto, frnEndCidade, frnEndEstado FROM TRN_FORNECEDOR WHERE frnCodPrestador LIKE 'B%'"))

                       ' The supplier's portfolio of courses.
                       Clique(tela.Grid1, LinhaDe(tela.Grid1, "BF1"))
                       tela.cmdPortfolio.PerformClick()
                       UI.Pump()
                       Dim port = Application.OpenForms.OfType(Of f77FornecedorPortfolio).First()
                       ' Each course is added through INCLUI and SALVA, with 40 hours and a
                       ' description built from its code.
                       For Each c In {"BC1", "BC2"}
                           Programa.Clica(port, "INCLUI")
                           port.txCodigo.Text = c : port.txNome.Text = "Curso " & c : port.txCH.Text = "40" : port.txDescricao.Text = "Sobre " & c
                           Programa.Clica(port, "SALVA")
                       Next
                       Clique(port.Grid1, LinhaDe(port.Grid1, "BC2"))
                       Programa.Clica(port, "EDITA")
                       port.txNome.Text = "Curso avançado"
                       Programa.Clica(port, "SALVA")
                       Clique(port.Grid1, LinhaDe(port.Grid1, "BC1"))
                       ' This deletion raises no confirmation message, as no answer is set up
                       ' before it.
                       Programa.Clica(port, "EXCLUI")
                       ' Skip(1) drops the header row, so BC2 with its new name is the only course
                       ' row left.
                       Assert.Equal({"BC2|Curso avançado"}, Linhas(port.Grid1).Skip(1))
                       Assert.Equal({"BF1|BC2|Curso avançado|40|Sobre BC2"},
                                    Texto("SELECT prtCodPrestador, prtCodCurso, prtTituloCurso, prtCargaHoraria, prtDescricao FROM TRN_FORNECEDOR_PORTFOLIO WHERE prtCodPrestador LIKE 'B%'"))
                       ' Hours with a decimal comma, as this locale types them.
                       Clique(port.Grid1, LinhaDe(port.Grid1, "BC2"))
                       Programa.Clica(port, "EDITA")
                       ' The hours are typed with a decimal comma and are stored as 1.5.
                       port.txCH.Text = "1,5"
                       Programa.Clica(port, "SALVA")
                       Assert.Equal({"1.5"}, Texto("SELECT prtCargaHoraria FROM TRN_FORNECEDOR_PORTFOLIO WHERE prtCodPrestador LIKE 'B%'"))
                       Programa.Clica(port, "SAI")

                       Clique(tela.Grid1, LinhaDe(tela.Grid1, "BF1"))
                       Programa.Clica(tela, "IMPRIME")
                       Dim imp = Application.OpenForms.OfType(Of f77FornecedorImprime).First()
                       imp.optOpc(1).Value = True
                       ' optOpc(1) limits the report to the selected supplier BF1. cmdTelaOK then
                       ' closes the print screen.
                       imp.cmdImprime.PerformClick()
                       Assert.Contains("Seleção: {TRN_FORNECEDOR.frnCodEmpresa} = '001' AND {TRN_FORNECEDOR.frnCodPrestador} = 'BF1'", Programa.Relatorio("rtcfrn"))
                       imp.cmdTelaOK.PerformClick()
                       Programa.Clica(tela, "SAI")
                       ' After SAI no supplier screen remains open.
                       Assert.Empty(Application.OpenForms.OfType(Of f77Fornecedor))
                   End Sub)
               End Sub)
    End Sub
End Class
