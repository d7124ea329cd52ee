Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensBehindTheLicenceAndTakesTheCompany()
        ' UI.Run executes this body on its own message-loop thread, so forms open as in the
        ' running program, and any assertion failing here is rethrown to xUnit after the body
        ' ends.
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Assert.True(mdi.Visible)
                   ' Panels are indexed from zero, so this checks the third status-bar panel.
                   Assert.Equal("001-Empresa Exemplo", mdi.stBar.Panels(2).Text)
                   Assert.True(mdi.mnuCadastros.Enabled)
                   Dim tela = Programa.Menu("mnuCadOpc", 1)
                   Assert.IsType(Of f76Disciplinas)(tela)
                   Programa.Clica(tela, "SAI")
                   Assert.Null(mdi.ActiveMdiChild)
               End Sub)
    End Sub
End Class
