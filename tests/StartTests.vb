Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensBehindTheLicenceAndTakesTheCompany()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Assert.True(mdi.Visible)
                   Assert.Equal("001-Empresa Exemplo", mdi.stBar.Panels(2).Text)
                   Assert.True(mdi.mnuCadastros.Enabled)
               End Sub)
    End Sub
End Class
