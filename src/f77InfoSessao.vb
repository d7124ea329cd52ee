Option Strict Off
Option Explicit On

''' <summary>
''' Help > About: shows the program version, the user, the workstation, the company and the data
''' source of the current session. OK closes it.
''' </summary>
Friend Class f77InfoSessao
    Inherits VBLibrary.VB6Form

    Private Sub cmdOK_Click() Handles cmdOK.Click
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Call CR_s76CenterForm(Me)

        lblVersao.Caption = HSIS.VERSAO
        lblUsuario.Caption = HSIS.UsrNome
        lblEstacao.Caption = HSIS.NroEstacao & " - " & HSIS.NomeEstacao
        lblEmpresa.Caption = HSIS.CodEmpresa & " - " & HSIS.NomeEmpresa
        lblFonte.Caption = CR_oRegConexao.FonteDados

    End Sub

End Class
