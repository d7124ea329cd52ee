Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>Biblioteca › Acervo and Editores (J39, J40), from MDITrein's menu and toolbar.</summary>
Public Class BibliotecaTests
    ''' <summary>
    ''' Clears only the rows this class creates: works 9100 to 9199 and editors whose code starts
    ''' with "L". Both tests call it after Principal so a rerun starts from the same state. The 9150
    ''' work inserted later falls in this range.
    ''' </summary>
    Private Shared Sub Limpa()
        Banco.Executa("DELETE FROM TRN_BIB_ACERVO WHERE bibCodObra BETWEEN 9100 AND 9199")
        Banco.Executa("DELETE FROM TRN_BIB_EDITOR WHERE edtCodEditor LIKE 'L%'")
    End Sub

    ''' <summary>Removes what the report stand-in wrote earlier for that report.</summary>
    Friend Shared Sub ApagaRelatorio(ByVal nome As String)
        ' The file removed is the report's external name with its extension changed to .txt.
        ' Deleting it before printing means the later Programa.Relatorio read can only find what
        ' this run wrote.
        IO.File.Delete(IO.Path.ChangeExtension(CR77Lib.CR_f76MontaNomeExterno(nome), ".txt"))
    End Sub

    ''' <summary>A user's click on a row of a grid.</summary>
    Private Shared Sub ClicaLinha(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal codigo As String)
        ' Row 0 is skipped, so rows 1 to Rows-1 are searched. First throws when no row holds the
        ' code, so the test fails there rather than clicking a wrong row.
        Dim linha = Enumerable.Range(1, g.Rows - 1).First(Function(r) Celula(g, r) = codigo)
        g.Row = linha
        g.Col = 0
        ' OnClick is protected on Control, so reflection with NonPublic and Instance reaches it.
        ' It is invoked on the grid after Row and Col are set, so the click handler sees the
        ' wanted row in column 0.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {EventArgs.Empty})
        UI.Pump()
    End Sub

    ''' <summary>Includes a work through Inclui and the edit screen, its editor picked from the list.</summary>
    Private Shared Sub IncluiObra(ByVal tela As f77BibliotecaAcervo, ByVal codigo As String, ByVal titulo As String, ByVal editor As String)
        ' The handler for the edit screen is registered before the INCLUI click at the end, which
        ' opens that screen. The caller's code, title and editor are typed into the screen, and a
        ' fixed classification and author are added.
        UI.OnShown(Of f77BibliotecaAcervoEdita)(Sub(f)
                                                      f.txCdObra.Text = codigo
                                                      f.txClassif.Text = "L.100"
                                                      f.txTitulo.Text = titulo
                                                      f.txAutores.Text = "Silva"
                                                      ' The editor's choice is queued before cmdPlist(1)
                                                      ' opens the pick list below.
                                                      Escolhe(editor)
                                                      ' A second handler for the same screen type is
                                                      ' registered before cmdPlist(1) is clicked. It
                                                      ' checks that the picked editor reached lblEditor,
                                                      ' then saves and leaves.
                                                      UI.OnShown(Of f77BibliotecaAcervoEdita)(Sub(f2)
                                                                                                    ' The expected caption is "Editora " plus the code,
                                                                                                    ' which matches the names the test inserts for L01
                                                                                                    ' and L02.
                                                                                                    Assert.Equal("Editora " & editor, f2.lblEditor.Caption)
                                                                                                    Programa.Clica(f2, "SALVA")
                                                                                                    Programa.Clica(f2, "SAI")
                                                                                                End Sub)
                                                      f.cmdPlist(1).PerformClick()
                                                  End Sub)
        Programa.Clica(tela, "INCLUI")
    End Sub

    <Fact>
    Public Sub AcervoIncluiAlteraExcluiPesquisaEImprime()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Limpa()
                   ' Two editors are inserted so that each work included below can point to its
                   ' own editor.
                   Banco.Executa("INSERT INTO TRN_BIB_EDITOR (edtCodEditor, edtNome) VALUES ('L01', 'Editora L01'), ('L02', 'Editora L02')")
                   ' Toolbar_Button20 is expected to open the collection screen as the MDI's
                   ' active child, which the cast on the next lines relies on.
                   mdi.Toolbar_Button20.PerformClick()
                   UI.Pump()
                   Dim tela = CType(mdi.ActiveMdiChild, f77BibliotecaAcervo)

                   ' A work without its editor: the screen's message, nothing stored.
                   UI.OnShown(Of f77BibliotecaAcervoEdita)(Sub(f)
                                                                 f.txCdObra.Text = "9101"
                                                                 f.txClassif.Text = "L.100"
                                                                 f.txTitulo.Text = "Sem editor"
                                                                 f.txAutores.Text = "Silva"
                                                                 ' OK is queued for the validation message the save
                                                                 ' raises, since no editor was picked.
                                                                 UI.AnswerMsgBox(DialogResult.OK)
                                                                 UI.OnShown(Of f77BibliotecaAcervoEdita)(Sub(f2)
                                                                                                               ' No answers the "Salva os dados?" question asked on
                                                                                                               ' leaving, so the invalid work is not written.
                                                                                                               UI.AnswerMsgBox(DialogResult.No)
                                                                                                               Programa.Clica(f2, "SAI")
                                                                                                           End Sub)
                                                                 Programa.Clica(f, "SALVA")
                                                             End Sub)
                   Dim antes = UI.Messages.Count
                   Programa.Clica(tela, "INCLUI")
                   ' Counting from antes ignores earlier messages. Exactly two are expected: the
                   ' invalid content message first and the save question last.
                   Assert.Equal(2, UI.Messages.Count - antes)
                   Assert.Contains("Conteúdo inválido ou não informado", UI.Messages(antes))
                   Assert.Contains("Salva os dados?", UI.Messages.Last())
                   ' The whole test range must still be empty, which proves the refused work left
                   ' no row.
                   Assert.Equal(0, CInt(Banco.Valor("SELECT COUNT(*) FROM TRN_BIB_ACERVO WHERE bibCodObra BETWEEN 9100 AND 9199")))

                   ' 9101 can be reused because the refused attempt above stored nothing.
                   IncluiObra(tela, "9101", "Gestão de Treinamento", "L01")
                   IncluiObra(tela, "9102", "Didática", "L02")
                   ' The grid is expected in code order: 9101 in row 1 and 9102 in row 2.
                   Assert.Equal("9102", Celula(tela.Grid1, 2))

                   ' Alter the second work.
                   ClicaLinha(tela.Grid1, "9102")
                   ' The handler is registered before the EDITA click on the selected row. It
                   ' first checks that the stored title was loaded, then replaces it.
                   UI.OnShown(Of f77BibliotecaAcervoEdita)(Sub(f)
                                                                 Assert.Equal("Didática", f.txTitulo.Text)
                                                                 f.txTitulo.Text = "Didática Revisada"
                                                                 Programa.Clica(f, "SALVA")
                                                                 Programa.Clica(f, "SAI")
                                                             End Sub)
                   Programa.Clica(tela, "EDITA")
                   Assert.Equal("Didática Revisada", Banco.Valor("SELECT bibTitulo FROM TRN_BIB_ACERVO WHERE bibCodObra = 9102"))

                   ' Delete the first one.
                   ClicaLinha(tela.Grid1, "9101")
                   ' Yes is queued for the confirmation that EXCLUI asks for.
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Null(Banco.Valor("SELECT bibTitulo FROM TRN_BIB_ACERVO WHERE bibCodObra = 9101"))
                   ' With 9101 gone, 9102 is expected to move up to row 1.
                   Assert.Equal("9102", Celula(tela.Grid1, 1))
                   Programa.Clica(tela, "CANCELA")
                   ' After CANCELA, EDITA is expected to be disabled.
                   Assert.False(Programa.Botao(tela, "EDITA").Enabled)

                   ' Search by title: the chosen work is selected in the grid.
                   UI.OnShown(Of f77BibliotecaAcervoPesquisa)(Sub(f)
                                                                    f.txArgPesquisa.Text = "Revisada"
                                                                    ' Inside the search screen, the choice of 9102 is
                                                                    ' queued before cmdPesquisa opens its result list.
                                                                    Escolhe("9102")
                                                                    f.cmdPesquisa.PerformClick()
                                                                End Sub)
                   tela.cmdPesquisa.PerformClick()
                   UI.Pump()
                   ' The chosen work is expected as the grid's current row, and its code is
                   ' expected in T_TRN.T_bibCodObra.
                   Assert.Equal(1, tela.Grid1.Row)
                   Assert.Equal(9102, T_TRN.T_bibCodObra)

                   ' Print the chosen work.
                   UI.OnShown(Of f76AcervoImprime)(Sub(f)
                                                         ' optOpc(1) prints the chosen work only. This is
                                                         ' shown by the selection formula checked below,
                                                         ' which filters on bibCodObra = 9102.
                                                         f.optOpc(1).Value = True
                                                         f.cmdImprime.PerformClick()
                                                         f.cmdTelaOK.PerformClick()
                                                     End Sub)
                   ' The old file is removed before printing so the checks below read this print's
                   ' output.
                   ApagaRelatorio("rtacer")
                   tela.cmdImprime.PerformClick()
                   Dim rel = Programa.Relatorio("rtacer")
                   Assert.Contains("Seleção: {TRN_BIB_ACERVO.bibCodObra} = 9102", rel)
                   Assert.Contains("NomEmpr= 'Empresa Exemplo'", rel)
                   Programa.Clica(tela, "SAI")
                   Assert.Null(mdi.ActiveMdiChild)
               End Sub)
    End Sub

    ''' <summary>A user's click on the label of a tree node.</summary>
    Private Shared Sub ClicaNo(ByVal tv As VBLibrary.VB6TreeView, ByVal chave As String)
        Dim no = tv.Nodes(chave)
        Dim b = no.Bounds
        ' The click point is the centre of the node's bounds, found with integer division. For
        ' example, X=20 and Width=61 gives x=50.
        Dim e As New TreeNodeMouseClickEventArgs(no, MouseButtons.Left, 1, b.X + b.Width \ 2, b.Y + b.Height \ 2)
        ' OnNodeMouseClick is protected on TreeView, so it is invoked through reflection with the
        ' built event arguments.
        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tv, {e})
        UI.Pump()
    End Sub

    <Fact>
    Public Sub EditoresIncluiAlteraExcluiEImprime()
        UI.Run(Sub()
                   Programa.Principal()
                   Limpa()
                   Dim tela = CType(Programa.Menu("mnuBibOpc", 1), f77BibliotecaEditores)
                   ' Editors are included directly on this screen by typing into its fields; no
                   ' separate edit form or message answer is involved.
                   For Each ed In {"L11", "L12"}
                       Programa.Clica(tela, "INCLUI")
                       tela.txCdEditor.Text = ed
                       tela.txDenom.Text = "Editora " & ed
                       tela.txEndereco.Text = "Rua " & ed
                       Programa.Clica(tela, "SALVA")
                   Next
                   Assert.Equal("Editora L12", Banco.Valor("SELECT edtNome FROM TRN_BIB_EDITOR WHERE edtCodEditor = 'L12'"))
                   ' The tree's node key is "E" plus the code, and its text is "code - name".
                   Assert.Equal("L11 - Editora L11", tela.TWEditor.Nodes("EL11").Text)

                   ' Without a name: the screen's message, nothing stored.
                   Programa.Clica(tela, "INCLUI")
                   tela.txCdEditor.Text = "L13"
                   Dim antes = UI.Messages.Count
                   ' OK is queued for the single message that the save raises when the name is
                   ' missing. The next two asserts check that one message appeared and that no row
                   ' was stored.
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal(antes + 1, UI.Messages.Count)
                   Assert.Null(Banco.Valor("SELECT edtNome FROM TRN_BIB_EDITOR WHERE edtCodEditor = 'L13'"))
                   ' CANCELA leaves the unfinished inclusion before the next node is clicked.
                   Programa.Clica(tela, "CANCELA")

                   ' Alter L11.
                   ClicaNo(tela.TWEditor, "EL11")
                   Assert.Equal("Editora L11", tela.txDenom.Text)
                   Programa.Clica(tela, "EDITA")
                   tela.txDenom.Text = "Editora Onze"
                   Programa.Clica(tela, "SALVA")
                   Assert.Equal("Editora Onze", Banco.Valor("SELECT edtNome FROM TRN_BIB_EDITOR WHERE edtCodEditor = 'L11'"))

                   ' L11 has a work in the collection: its deletion is refused; L12 is deleted.
                   Banco.Executa("INSERT INTO TRN_BIB_ACERVO (bibCodObra, bibCodClassificacao, bibTitulo, bibCodEditor) VALUES (9150, 'L.1', 'Obra', 'L11')")
                   ClicaNo(tela.TWEditor, "EL11")
                   ' OK answers the refusal, whose text is expected to mention Acervo.
                   UI.AnswerMsgBox(DialogResult.OK)
                   Programa.Clica(tela, "EXCLUI")
                   Assert.Contains("Acervo", UI.Messages.Last())
                   ClicaNo(tela.TWEditor, "EL12")
                   UI.AnswerMsgBox(DialogResult.Yes)
                   Programa.Clica(tela, "EXCLUI")
                   ' After the refused and the accepted deletion, only L11 is expected among the
                   ' test editors.
                   Assert.Equal(New Object() {"L11"}, Banco.Linhas("SELECT edtCodEditor FROM TRN_BIB_EDITOR WHERE edtCodEditor LIKE 'L%'").Select(Function(r) r(0)).ToArray())
                   Assert.Equal(2, tela.TWEditor.Nodes.Count)

                   ApagaRelatorio("rtedit")
                   Programa.Clica(tela, "IMPRIME")
                   Dim rel = Programa.Relatorio("rtedit")
                   ' The selection line is expected to be empty, followed directly by a line feed,
                   ' so the editors report carries no record filter.
                   Assert.Contains("Seleção: " & vbLf, rel)
                   Assert.Contains("Fórmula 0: NomEmpr= 'Empresa Exemplo'", rel)
                   Programa.Clica(tela, "SAI")
               End Sub)
    End Sub
End Class
