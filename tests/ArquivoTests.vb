Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' Jobs of MDITrein's own menus (Arquivo, Opções, Customização, Ajuda) and its toolbar's buttons,
''' from the main window behind the licence check.
''' </summary>
Public Class ArquivoTests
    Private Shared Function Auditado(ByVal texto As String) As Boolean
        Return CInt(Banco.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE Descricao = ?", texto)) > 0
    End Function

    Private Shared Function TodosTextos(ByVal c As Control) As String
        Return c.Text & "|" & String.Join("|", c.Controls.Cast(Of Control)().Select(Function(x) TodosTextos(x)))
    End Function

    Private Shared Sub Clica(ByVal form As Form, ByVal nome As String)
        CType(form.Controls.Find(nome, True).First(), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub EmpresaSoComTelasFechadasComAvisoDeVencimento()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Banco.Executa("DELETE FROM TRN_EVENTO WHERE eveCodEmpresa = '001' AND eveCodCurso = 'Z01'")
                   Banco.Executa("INSERT INTO TRN_EVENTO (eveCodEmpresa, eveCodCurso, eveCodEvento, eveTituloEvento, eveDataVencimento) VALUES ('001', 'Z01', 'E1', 'Turma a vencer', ?)", Today.AddDays(5))
                   Try
                       ' Refused while a screen is open.
                       Programa.Menu("mnuCadOpc", 1)
                       UI.AnswerMsgBox(DialogResult.OK)
                       mdi.mnuArqOpc(0).PerformClick()
                       Assert.Contains("Seleção | Feche todas as telas para selecionar Empresa!", UI.Messages)
                       Assert.False(mdi.picSelEmp.Visible)

                       Programa.FechaTelas()
                       mdi.mnuArqOpc(0).PerformClick()
                       Assert.True(mdi.picSelEmp.Visible)
                       Assert.False(mdi.mnuCadastros.Enabled)

                       Dim lista As String = ""
                       UI.AnswerMsgBox(DialogResult.Yes)
                       UI.OnShownTitle("Cursos com vencimento", Sub(f)
                                                                   lista = String.Join("|", CType(f.Controls.Find("lstItens", True).First(), ListBox).Items.Cast(Of String)())
                                                                   Clica(f, "cmdOK")
                                                               End Sub)
                       Programa.EscolheEmpresa("001")
                       Assert.Contains("Z01", lista)
                       Assert.Contains(UI.Messages, Function(m) m.StartsWith("Aviso | Há Cursos vencendo nos próximos 30 dias!"))
                       Assert.True(mdi.mnuCadastros.Enabled)
                       Assert.False(mdi.picSelEmp.Visible)
                       Assert.Equal("001-Empresa Exemplo", mdi.stBar.Panels(2).Text)
                       Assert.True(Auditado("Aviso - Cursos com vencimento próximo"))
                       With CR77Lib.oRegistry
                           .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.CR_HKEY_CURRENT_USER
                           .CR_PermanentKey = "SOFTWARE"
                           .CR_SubKey = "Mitadex\" & CR77LibLogin.HSIS.VERSAO
                           Assert.Equal("001", .CR_LeValor("UltimaSelecao", "Empresa"))
                       End With
                   Finally
                       Banco.Executa("DELETE FROM TRN_EVENTO WHERE eveCodEmpresa = '001' AND eveCodCurso = 'Z01'")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SenhaTrocadaEAuditadaSoQuandoConfirmada()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Banco.Executa("DELETE FROM SIS_AUDITORIA WHERE Descricao = 'Troca de Senha'")
                   UI.OnShownTitle("Troca de Senha", Sub(f)
                                                         f.Controls.Find("txNova", True).First().Text = "a1"
                                                         f.Controls.Find("txConfirma", True).First().Text = "b2"
                                                         Clica(f, "cmdOK")
                                                     End Sub)
                   UI.AnswerMsgBox(DialogResult.OK)
                   mdi.mnuArqOpc(2).PerformClick()
                   Assert.Contains("Troca de Senha | A confirmação não confere com a nova senha.", UI.Messages)
                   Assert.False(Auditado("Troca de Senha"))

                   UI.OnShownTitle("Troca de Senha", Sub(f)
                                                         f.Controls.Find("txNova", True).First().Text = "a1"
                                                         f.Controls.Find("txConfirma", True).First().Text = "a1"
                                                         Clica(f, "cmdOK")
                                                     End Sub)
                   mdi.mnuArqOpc(2).PerformClick()
                   Assert.True(Auditado("Troca de Senha"))
               End Sub)
    End Sub

    ''' <summary>A locked module disables its menus and refuses to close (QueryUnload's Cancel keeps
    ''' the window open) until the internal login unlocks it; the toolbar titles toggle.</summary>
    <Fact>
    Public Sub BloqueioImpedeSaidaAteDesbloquear()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   mdi.mnuArqOpc(3).PerformClick()
                   Assert.Equal("BLOQUEADO", mdi.stBar.Panels(3).Text)
                   Assert.False(mdi.mnuCadastros.Enabled)
                   Assert.Equal("B", mdi.mnuArqOpc(3).Tag)

                   UI.AnswerMsgBox(DialogResult.OK)
                   mdi.mnuArqOpc(6).PerformClick()
                   Assert.Contains("Aviso | Desbloqueie o Módulo para encerrar!", UI.Messages)
                   Assert.True(mdi.Visible)

                   UI.OnShownTitle("Login", Sub(f) Clica(f, "cmdOK"))
                   mdi.mnuArqOpc(3).PerformClick()
                   Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
                   Assert.True(mdi.mnuCadastros.Enabled)
                   Assert.Equal("D", mdi.mnuArqOpc(3).Tag)

                   Dim antes = CR77LibLogin.HSIS.MostraTituloTBar
                   mdi.mnuArqOpc(4).PerformClick()
                   Assert.Equal(Not antes, CR77LibLogin.HSIS.MostraTituloTBar)
                   mdi.mnuArqOpc(4).PerformClick()
                   Assert.Equal(antes, CR77LibLogin.HSIS.MostraTituloTBar)
               End Sub)
    End Sub

    ''' <summary>Outside the user's hours the main window's timer locks the module at once and asks
    ''' for the internal login, which unlocks it.</summary>
    <Fact>
    Public Sub HorarioRestritoBloqueiaPeloTimer()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Dim fora = Now.AddHours(2).ToString("HH:mm")
                   Banco.Executa("UPDATE SIS_USUARIO SET HoraInicio = ?, HoraTermino = ? WHERE CodUsuario = 'ADMIN'", fora, fora)
                   CR77Lib.I_RestricaoHorario = 1
                   CR77LibLogin.HSIS.UsrNivel = 1
                   Dim bloqueado As String = "", menus As Boolean = True
                   Try
                       UI.OnShownTitle("Login", Sub(f)
                                                    bloqueado = mdi.stBar.Panels(3).Text
                                                    menus = mdi.mnuCadastros.Enabled
                                                    CR77Lib.I_RestricaoHorario = 0
                                                    Clica(f, "cmdOK")
                                                End Sub)
                       Dim fim = Now.AddSeconds(5)
                       Do While bloqueado = "" AndAlso Now < fim
                           Application.DoEvents()
                           Threading.Thread.Sleep(20)
                       Loop
                       UI.Pump()
                       Assert.Equal("BLOQUEADO", bloqueado)
                       Assert.False(menus)
                       Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
                       Assert.True(mdi.mnuCadastros.Enabled)
                       Assert.Equal(0S, CR77LibLogin.HSIS.UsrNivel)
                   Finally
                       CR77Lib.I_RestricaoHorario = 0
                       Banco.Executa("UPDATE SIS_USUARIO SET HoraInicio = NULL, HoraTermino = NULL WHERE CodUsuario = 'ADMIN'")
                   End Try
               End Sub)
    End Sub

    ''' <summary>Sair asks first; on Yes the main window closes with its connection. The next start
    ''' loads the module's customizations into the menu, and one of them runs.</summary>
    <Fact>
    Public Sub SairConfirmadoFechaEOutraEntradaTrazAsCustomizacoes()
        Dim marca = IO.Path.Combine(IO.Path.GetTempPath(), "norlavia-customizacao.txt")
        IO.File.Delete(marca)
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Banco.Executa("DELETE FROM SIS_CUSTOMIZACAO WHERE NroModulo = 8")
                   Banco.Executa("INSERT INTO SIS_CUSTOMIZACAO (NroModulo, Chave, Titulo, Comando) VALUES (8, 'C1', 'Marca', ?)", "touch " & marca)
                   UI.AnswerMsgBox(DialogResult.No)
                   mdi.mnuArqOpc(6).PerformClick()
                   Assert.True(mdi.Visible)

                   UI.AnswerMsgBox(DialogResult.Yes)
                   mdi.mnuArqOpc(6).PerformClick()
                   Assert.True(mdi.IsDisposed)
                   Assert.Null(CR77LibLogin.HSIS.BDConexao)

                   mdi = Programa.Principal()
                   Assert.True(mdi.mnuCustom.Available)
                   Assert.Equal("Marca", mdi.mnuCustomOpc(0).Text)
                   mdi.mnuCustomOpc(0).PerformClick()
                   Banco.Executa("DELETE FROM SIS_CUSTOMIZACAO WHERE NroModulo = 8")
               End Sub)
        For i = 1 To 50
            If IO.File.Exists(marca) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(IO.File.Exists(marca))
    End Sub

    ''' <summary>Options changed in the options dialog are reloaded into the module's options.</summary>
    <Fact>
    Public Sub OpcoesAlteradasValemNoModulo()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   Assert.True(T_TRN.T_Opcoes.CursoPorDisciplina)
                   UI.OnShown(Of CROpcMgr80.OpcoesDialogo)(Sub(f)
                                                               f.Valores(1).Text = "1"
                                                               f.Salva.PerformClick()
                                                           End Sub)
                   mdi.mnuOpcoes.PerformClick()
                   Try
                       Assert.False(T_TRN.T_Opcoes.CursoPorDisciplina)
                       Assert.Equal("1", Banco.Valor("SELECT Valor FROM SIS_OPCAO_MODULO WHERE NroModulo = 8 AND NroOpcao = 1"))
                   Finally
                       Banco.Executa("UPDATE SIS_OPCAO_MODULO SET Valor = '0' WHERE NroModulo = 8 AND NroOpcao = 1")
                       T_TRN.T_sCarregaOpcoes()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub AjudaESobreDaSessao()
        UI.Run(Sub()
                   Dim mdi = Programa.Principal()
                   UI.AnswerMsgBox(DialogResult.OK)
                   mdi.mnuAjuOpc(0).PerformClick()
                   Assert.Contains(UI.Messages, Function(m) m.StartsWith("Ajuda | Ajuda solicitada:") AndAlso m.Contains("CRTrn77.chm"))

                   Dim textos As String = ""
                   UI.OnShown(Of f77InfoSessao)(Sub(f)
                                                   textos = TodosTextos(f)
                                                   f.cmdOK.PerformClick()
                                               End Sub)
                   mdi.mnuAjuOpc(2).PerformClick()
                   Assert.Contains("ADMIN", textos)
                   Assert.Contains("Empresa Exemplo", textos)
               End Sub)
    End Sub

    ''' <summary>The toolbar's own buttons: the calendar returns the picked date, the calculator
    ''' button starts calc.exe, the recorder button reaches its stand-in.</summary>
    <Fact>
    Public Sub BotoesDaBarraPrincipal()
        Dim pasta = IO.Path.Combine(IO.Path.GetTempPath(), "norlavia-calc")
        Dim marca = IO.Path.Combine(pasta, "ran")
        IO.Directory.CreateDirectory(pasta)
        IO.File.Delete(marca)
        IO.File.WriteAllText(IO.Path.Combine(pasta, "calc.exe"), "#!/bin/sh" & vbLf & "touch " & marca & vbLf)
        Shell("chmod +x " & IO.Path.Combine(pasta, "calc.exe"), AppWinStyle.Hide, True)
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", pasta & ":" & path)
        Try
            UI.Run(Sub()
                       Dim mdi = Programa.Principal()
                       UI.OnShownTitle("Calendário", Sub(f)
                                                         CType(f.Controls.Find("Calendario", True).First(), MonthCalendar).SetDate(New Date(2026, 3, 14))
                                                         Clica(f, "cmdOK")
                                                     End Sub)
                       mdi.Toolbar.Buttons("CALENDAR").PerformClick()
                       Assert.Equal("14/03/2026", CStr(CR77Lib.I_dArgRet))

                       mdi.Toolbar.Buttons("CALC").PerformClick()

                       UI.AnswerMsgBox(DialogResult.OK)
                       mdi.Toolbar.Buttons("GRAVATELA").PerformClick()
                       Assert.Contains(UI.Messages, Function(m) m.StartsWith("Gravador |"))
                   End Sub)
            For i = 1 To 50
                If IO.File.Exists(marca) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(IO.File.Exists(marca))
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub
End Class
