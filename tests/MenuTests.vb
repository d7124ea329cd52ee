Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Every menu item and toolbar button of MDITrein opens its screen through MDITrein's own handlers
''' (the VB6 control-array handlers joined by name), and each screen closes through the program's
''' Unload.
''' </summary>
Public Class MenuTests
    ''' <summary>Clicks item indice of arranjo, checks that a screen of type T opened without a
    ''' message, and unloads it.</summary>
    Private Shared Sub AbreEFecha(Of T As VBLibrary.VB6Form)(ByVal arranjo As String, ByVal indice As Short)
        ' Any message shown from here on is counted, so this count is the baseline that Fecha
        ' compares against to tell whether the screen raised a message while opening.
        Dim antes = UI.Messages.Count
        ' Three OK answers are offered before the click, and whatever is left over is discarded
        ' after it. A screen that shows message boxes while opening then does not wait for input,
        ' and the test still fails afterwards because Fecha finds the message count changed.
        For i = 1 To 3 : UI.AnswerMsgBox(DialogResult.OK) : Next
        Programa.Menu(arranjo, indice)
        UI.DescartaRespostas()
        ' The origin text, for example "mnuCadOpc(4)", names the menu item in every failure
        ' message.
        Fecha(Of T)(arranjo & "(" & indice & ")", antes)
    End Sub

    Private Shared Sub Fecha(Of T As VBLibrary.VB6Form)(ByVal origem As String, ByVal antes As Integer)
        ' Only the first open form of exactly T or a subclass is examined. Nothing found gives
        ' Nothing, which the next assertion reports together with the texts of the messages shown
        ' since the baseline.
        Dim tela = Application.OpenForms.OfType(Of T)().FirstOrDefault()
        Assert.True(tela IsNot Nothing AndAlso tela.Visible, origem & " did not open " & GetType(T).Name & ": " & String.Join(" / ", UI.Messages.Skip(antes)))
        ' A screen that opened but showed any message, even one answered OK, fails here. The
        ' message texts are joined with " / " so they can be read in the failure.
        Assert.True(UI.Messages.Count = antes, origem & ": " & String.Join(" / ", UI.Messages.Skip(antes)))
        VBLibrary.VB6Methods.Unload6(tela)
        ' The pump lets the unload finish before OpenForms is checked again. Without it the form
        ' could still be listed and the test would report that it did not close.
        UI.Pump()
        Assert.False(Application.OpenForms.OfType(Of T)().Any(), origem & " did not close")
    End Sub

    <Fact>
    Public Sub Cadastros()
        UI.Run(Sub()
                   Programa.Principal()
                   AbreEFecha(Of f77CursoGuia)("mnuCadOpc", 0)
                   AbreEFecha(Of f76Disciplinas)("mnuCadOpc", 1)
                   AbreEFecha(Of fInstrutorGuia)("mnuCadOpc", 2)
                   AbreEFecha(Of f76Conceitos)("mnuCadOpc", 4)
                   AbreEFecha(Of fRecursos)("mnuCadOpc", 6)
                   AbreEFecha(Of fLocalGuia)("mnuCadOpc", 7)
                   AbreEFecha(Of f76ContaTreinamento)("mnuCadOpc", 11)
                   AbreEFecha(Of f76Habilidades)("mnuCadOpc", 13)
                   AbreEFecha(Of f77Fornecedor)("mnuCadOpc", 14)
                   ' Item 9 opens a FatoresDialogo rather than a VB6Form, so AbreEFecha cannot
                   ' check it. A show callback records the opening and closes the dialog, and the
                   ' flag stays False if the dialog never appeared.
                   Dim fatores = False
                   UI.OnShown(Of CRFatorMgr80.FatoresDialogo)(Sub(f)
                                                                  fatores = True
                                                                  f.Close()
                                                              End Sub)
                   Programa.Menu("mnuCadOpc", 9)
                   Assert.True(fatores)
               End Sub)
    End Sub

    <Fact>
    Public Sub TreinamentosEImportacao()
        UI.Run(Sub()
                   Programa.Principal()
                   AbreEFecha(Of f77PlanoCapacitacao)("mnuTrnOpc", 0)
                   AbreEFecha(Of f76Evento)("mnuTrnOpc", 2)
                   AbreEFecha(Of f76Participantes)("mnuTrnOpc", 3)
                   AbreEFecha(Of fHistTreinam)("mnuTrnOpc", 4)
                   AbreEFecha(Of f77Selecao)("mnuTrnOpc", 6)
                   AbreEFecha(Of f76TreinPorCargo)("mnuTrnOpc", 8)
                   AbreEFecha(Of f77SolicTreinamento)("mnuTrnOpc", 11)
                   AbreEFecha(Of fTreinImportacao)("mnuTrnOpcImp", 0)
                   AbreEFecha(Of fTreinVisualizaImport)("mnuTrnOpcImp", 1)
               End Sub)
    End Sub

    <Fact>
    Public Sub Avaliacoes()
        UI.Run(Sub()
                   Programa.Principal()
                   AbreEFecha(Of fAvalDesemp)("mnuAvlOpc", 0)
                   AbreEFecha(Of fARTpQuestao)("mnuAvlReacOpc", 0)
                   AbreEFecha(Of fARGrpQuestao)("mnuAvlReacOpc", 1)
                   AbreEFecha(Of f76ARQuestoes)("mnuAvlReacOpc", 2)
                   AbreEFecha(Of fARFichaHeader)("mnuAvlReacOpc", 4)
                   AbreEFecha(Of fARFichaIndiv)("mnuAvlReacOpc", 6)
                   AbreEFecha(Of f76ARFichaTabulacao)("mnuAvlReacOpc", 7)
                   AbreEFecha(Of f77AvalEficTpQuestao)("mnuAvalEficOpc", 0)
                   AbreEFecha(Of f77AvalEficGrpQuestao)("mnuAvalEficOpc", 1)
                   AbreEFecha(Of f77AvalEficQuestoes)("mnuAvalEficOpc", 2)
                   AbreEFecha(Of f77AvalEficFichaHeader)("mnuAvalEficOpc", 4)
                   AbreEFecha(Of f77AvalEficEmissaoFicha)("mnuAvalEficOpc", 6)
                   AbreEFecha(Of f77AvalEficParticipantes)("mnuAvalEficOpc", 8)
                   AbreEFecha(Of f77AvalEficFichaTabulacao)("mnuAvalEficOpc", 9)
               End Sub)
    End Sub

    <Fact>
    Public Sub BibliotecaERelatorios()
        UI.Run(Sub()
                   Programa.Principal()
                   AbreEFecha(Of f77BibliotecaAcervo)("mnuBibOpc", 0)
                   AbreEFecha(Of f77BibliotecaEditores)("mnuBibOpc", 1)
                   AbreEFecha(Of f76RelatTreinCompleto)("mnuRelOpc", 0)
                   AbreEFecha(Of f76RelatTreinResumo)("mnuRelOpc", 1)
                   AbreEFecha(Of f76RelatAperfProfissional)("mnuRelOpc", 2)
                   AbreEFecha(Of f76RelatNecessCapat)("mnuRelOpc", 3)
                   AbreEFecha(Of f76RelatTreinExtraPlanoB)("mnuRelOpc", 4)
                   AbreEFecha(Of f76RelatTreinRecDesp)("mnuRelOpc", 5)
                   AbreEFecha(Of f76RelatColabNaoTreinadosNv)("mnuRelOpc", 6)
                   AbreEFecha(Of f77RelatCursoArea)("mnuRelOpc", 7)
                   AbreEFecha(Of f77RelatGerParticipacoes)("mnuRelOpc", 8)
                   AbreEFecha(Of f77DlgRelatEspecial)("mnuRelOpc", 12)
                   AbreEFecha(Of f77TRNControleVenctoNew)("mnuRelOpc", 13)
               End Sub)
    End Sub

    ''' <summary>A screen places itself in twips, as VB6 did (Aperfeiçoamento Profissional: Left 2800,
    ''' Top 250): it opens inside the main window's client area, maximized as its Load asks.</summary>
    <Fact>
    Public Sub TelaAbreDentroDaJanelaPrincipal()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   ' The main window's own bounds are kept so they can be put back after the
                   ' check.
                   Dim antes = mdi.Bounds
                   ' The main window is spread over the primary screen's working area, so the MDI
                   ' client area is large enough for the screen's twips position and size.
                   mdi.Bounds = Screen.PrimaryScreen.WorkingArea
                   Dim tela = Programa.Menu("mnuRelOpc", 2)
                   ' An MDI child's Bounds are relative to the MdiClient, so they are compared
                   ' with the MdiClient's ClientRectangle in the same coordinates.
                   Dim area = mdi.Controls.OfType(Of MdiClient)().First().ClientRectangle
                   Assert.True(area.Contains(tela.Bounds), tela.Bounds.ToString() & " outside " & area.ToString())
                   VBLibrary.VB6Methods.Unload6(CType(tela, VBLibrary.VB6Form))
                   mdi.Bounds = antes
               End Sub)
    End Sub

    ''' <summary>The toolbar's shortcuts open the same screens as their menu items.</summary>
    <Fact>
    Public Sub BarraDeFerramentas()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   ' Keys are the toolbar button keys; values are the exact form types each click
                   ' must open.
                   Dim botoes = New Dictionary(Of String, Type) From {
                       {"INSTRUT", GetType(fInstrutorGuia)}, {"CURSOS", GetType(f77CursoGuia)}, {"PLANOCAP", GetType(f77PlanoCapacitacao)},
                       {"AGENDA", GetType(f76Evento)}, {"PARTICIP", GetType(f76Participantes)}, {"HISTORICO", GetType(fHistTreinam)},
                       {"QUESTAO", GetType(f76ARQuestoes)}, {"FICHAAVAL", GetType(fARFichaHeader)}, {"BIBLIOTECA", GetType(f77BibliotecaAcervo)},
                       {"IMPORTA", GetType(fTreinImportacao)}}
                   For Each b In botoes
                       ' After PerformClick the pump lets the screen load and show before
                       ' OpenForms is searched.
                       mdi.Toolbar.Buttons(b.Key).PerformClick()
                       UI.Pump()
                       ' GetType() Is b.Value matches the exact type only, so a screen of a
                       ' derived or unrelated type does not count.
                       Dim tela = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType() Is b.Value)
                       Assert.True(tela IsNot Nothing, b.Key)
                       VBLibrary.VB6Methods.Unload6(CType(tela, VBLibrary.VB6Form))
                       ' The screen is closed and pumped before the next button, so one button's
                       ' screen is never taken for the next one's.
                       UI.Pump()
                   Next
                   ' EMPRESA shows the company picker panel on the main window instead of opening
                   ' a screen. Company 001 is then chosen through the picker.
                   mdi.Toolbar.Buttons("EMPRESA").PerformClick()
                   Assert.True(mdi.picSelEmp.Visible)
                   Programa.EscolheEmpresa("001")
               End Sub)
    End Sub
End Class
