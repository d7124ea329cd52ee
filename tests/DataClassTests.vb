Imports System.Windows.Forms
Imports Xunit
Imports NorlaVia

''' <summary>
''' The data classes the program lacked (oInstrutor, oEventoInstr, o77CursoGrupo, o76CadCargos)
''' against the MariaDB of the settings file, through the connection the start opens.
''' </summary>
Public Class DataClassTests
    ''' <summary>
    ''' Reuses the program's shared connection while it is open (ADODB state 0 is closed). Otherwise
    ''' it reads the settings file and opens one as the anonymous user, so every test and data class
    ''' here shares that one connection.
    ''' </summary>
    Private Shared Function Cn() As ADODB.Connection
        If CR77LibLogin.HSIS.BDConexao Is Nothing OrElse CR77LibLogin.HSIS.BDConexao.State = 0 Then
            CR77LibConfig.CR_f77BuscaConfiguracao()
            CR77Lib.CR_f77AbreConexao(CR77Lib.RTuser_nivel.RTP_USUARIO_ANONIMO, False, 0, False, "", "")
        End If
        Return CR77LibLogin.HSIS.BDConexao
    End Function

    ''' <summary>
    ''' Empties the given table of company T01 only, so each test starts with no rows of its own and
    ''' other companies' rows stay. The table and column names go straight into the SQL text.
    ''' </summary>
    Private Shared Sub Limpa(ByVal pTabela As String, ByVal pColunaEmpresa As String)
        Cn().Execute("DELETE FROM " & pTabela & " WHERE " & pColunaEmpresa & " = 'T01'")
    End Sub

    <Fact>
    Public Sub InstrutorSavesListsInCodeOrderAndRefusesDuplicateAndMissing()
        Limpa("TRN_INSTRUTOR", "itrCodEmpresa")
        Dim o As New oInstrutor
        o.BD = Cn()
        ' Saved as I2 before I1, so the listing below can show its order comes from the code and
        ' not from insertion.
        For Each c In {"I2", "I1"}
            o.CodEmpresa = "T01" : o.CodInstrutor = c : o.Nome = "Instrutor " & c : o.ValorHoraAula = 12.5 : o.NacProf = 2
            ' The apostrophe checks that text with a quote is saved and read back unchanged.
            o.CurriculoBreve = "O'Neil"
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)
        Next
        ' Saves I1 again, the loop's last code, and must be refused with 15.
        o.Salva(1)
        Assert.Equal(15S, o.Retorno)
        ' With mode 2, code I9, which was never saved, must give 45.
        o.CodInstrutor = "I9" : o.Salva(2)
        Assert.Equal(45S, o.Retorno)

        Dim lista As New List(Of String)
        ' MontaSet loads the first row into the object's fields, and each LeProximo loads the
        ' next. A nonzero Retorno ends the loop.
        o.TotalSet = True : o.MontaSet()
        Do While o.Retorno = 0
            lista.Add(o.CodInstrutor & "|" & o.Nome & "|" & o.ValorHoraAula & "|" & o.NacProf & "|" & o.CurriculoBreve)
            o.LeProximo()
        Loop
        ' Commas become dots because ValorHoraAula is turned into text in the current culture,
        ' where 12.5 may read "12,5".
        Assert.Equal({"I1|Instrutor I1|12.5|2|O'Neil", "I2|Instrutor I2|12.5|2|O'Neil"}, lista.Select(Function(s) s.Replace(",", ".")))
    End Sub

    <Fact>
    Public Sub EventoInstrListsTheEventsOrTheDisciplinesInstructorsWithTheirNames()
        Limpa("TRN_INSTRUTOR", "itrCodEmpresa")
        Limpa("TRN_EVENTO_INSTRUTOR", "ievCodEmpresa")
        Dim i As New oInstrutor
        ' Only I1 gets a name in TRN_INSTRUTOR, so the name looked up for I2 comes back empty.
        i.BD = Cn() : i.CodEmpresa = "T01" : i.CodInstrutor = "I1" : i.Nome = "Ana" : i.Salva(1)
        Dim o As New oEventoInstr
        o.BD = Cn()
        For Each c In {"I2", "I1"}
            o.CodEmpresa = "T01" : o.CodCurso = "C1" : o.CodEvento = "E1" : o.CodDisciplina = "00000000" : o.CodInstrutor = c
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)
        Next
        o.Salva(1)
        Assert.Equal(15S, o.Retorno)
        ' The same instructor I1 is also saved under discipline D1, a third row beside the two of
        ' discipline 00000000.
        o.CodDisciplina = "D1" : o.Salva(1)

        o.MontaSet(0)
        Dim lista As New List(Of String)
        Do While o.Retorno = 0
            lista.Add(o.CodInstrutor & "=" & o.NomeInstrutor)
            o.LeProximo()
        Loop
        ' Three rows exist, yet mode 0 lists two, ordered by code. The I1 row under D1 adds
        ' nothing, and I2 has no name.
        Assert.Equal({"I1=Ana", "I2="}, lista)

        ' Mode 1 with discipline D1 finds the only instructor of that discipline.
        o.CodDisciplina = "D1" : o.MontaSet(1)
        Assert.Equal("I1", o.CodInstrutor)
        o.Exclui()
        o.MontaSet(1)
        ' After Exclui removes that row, the same query returns 1 and finds nothing.
        Assert.Equal(1S, o.Retorno)
    End Sub

    <Fact>
    Public Sub CursoGrupoShowsTheRefusalOfADuplicateOrMissingGroup()
        Limpa("TRN_CURSO_GRUPO", "CodEmpresa")
        ' Counts the messages beforehand, so the final check sees just the two this test raises.
        Dim antes As Integer = UI.Messages.Count
        UI.Run(Sub()
                   Dim o As New o77CursoGrupo
                   o.BDConexao = Cn() : o.BDClasse = 2
                   For Each c In {"G1", "G2"}
                       ' G1 is named Zeta and G2 Alfa, so the ordering by name at OrdemSet 1 lists
                       ' G2 before G1.
                       o.CodEmpresa = "T01" : o.CodCursoGrupo = c : o.Denominacao = If(c = "G1", "Zeta", "Alfa") : o.Salva(1)
                       Assert.Equal(0S, o.Retorno)
                   Next
                   ' The answer is set before Salva because the message box it closes opens during
                   ' that call.
                   UI.AnswerMsgBox(DialogResult.OK)
                   o.Salva(1)
                   Assert.Equal(2S, o.Retorno)
                   UI.AnswerMsgBox(DialogResult.OK)
                   ' Mode 0 with the unknown G9 is refused with the same 2 as the duplicate G2.
                   o.CodCursoGrupo = "G9" : o.Salva(0)
                   Assert.Equal(2S, o.Retorno)

                   o.TotalSet = True : o.OrdemSet = 1 : o.MontaSet()
                   Dim lista As New List(Of String)
                   Do While o.Retorno = 0
                       lista.Add(o.CodCursoGrupo)
                       o.LeProximo()
                   Loop
                   Assert.Equal({"G2", "G1"}, lista)
               End Sub)
        Assert.Equal(antes + 2, UI.Messages.Count)
    End Sub

    <Fact>
    Public Sub CadCargosListsOnlyEnabledPositions()
        Limpa("CES_CARGO", "CodEmpresa")
        ' Rows are inserted directly. Two have Habilitado 0, and 03 has Habilitado 1.
        Cn().Execute("INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado) VALUES ('T01','02','Analista',0),('T01','01','Zelador',0),('T01','03','Antigo',1)")
        Dim o As New o76CadCargos
        ' With OrdemSet False the rows come by name, so Analista (02) precedes Zelador (01).
        ' Antigo would sort first but is left out by its Habilitado value.
        o.BD = Cn() : o.TipoBanco = 2 : o.CodEmpresa = "T01" : o.OrdemSet = False : o.MontaSet()
        Dim lista As New List(Of String)
        Do While o.Retorno = 0
            lista.Add(o.CodCargo & "-" & o.Denominacao)
            o.LeProximo()
        Loop
        Assert.Equal({"02-Analista", "01-Zelador"}, lista)
    End Sub
End Class
