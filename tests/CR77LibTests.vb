Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports CR77Lib
Imports CR77LibLogin
Imports Xunit

''' <summary>The replacement of the maker's CR77Lib family: formatting of the SQL the program builds,
''' the privilege rule, the licence refusal, and the start and look-ups against MariaDB.</summary>
Public Class CR77LibTests
    ''' <summary>Runs body under the culture the program's screens use (dd/MM/yyyy, decimal comma).</summary>
    Private Shared Sub EmPortugues(ByVal body As Action)
        ' The caller's culture is saved and restored in Finally. A failing assert inside body
        ' therefore cannot leave pt-BR on this thread for later tests.
        Dim antes = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-BR")
        Try
            body()
        Finally
            Thread.CurrentThread.CurrentCulture = antes
        End Try
    End Sub

    <Fact>
    Public Sub DatasViramLiteraisQueOBancoLe()
        EmPortugues(Sub()
                        ' Under pt-BR the masked text is read as day 15, month 3. Both a string
                        ' and a Date come out as quoted ISO literals for the database.
                        Assert.Equal("'2024-03-15'", oLib.CR_FormatData("15/03/2024", 2))
                        Assert.Equal("'2024-03-15 10:20:30'", oLib.CR_FormatData(New Date(2024, 3, 15, 10, 20, 30), 2))
                        ' An empty mask or no date at all is written as NULL.
                        Assert.Equal("NULL", oLib.CR_FormatDataEdit("__/__/____", 2, ""))
                        ' 31 February does not exist, so the date is rejected.
                        Assert.False(oLib.CR_fIsDate("31/02/2024"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ValoresETextosViramSqlENumeros()
        EmPortugues(Sub()
                        ' In pt-BR, "." groups thousands and "," marks decimals, so "1.234,56"
                        ' becomes "1234.56". An empty value becomes "0".
                        Assert.Equal("1234.56", oLib.CR_DesformatVlr("1.234,56"))
                        Assert.Equal("0", oLib.CR_DesformatVlr(""))
                        ' "0" & "12,5" gives "012,5", which is read as 12.5. DBNull gives 0.
                        Assert.Equal(12.5, oLib.CR_fFormataValor("0" & "12,5"))
                        Assert.Equal(0.0, oLib.CR_fFormataValor(DBNull.Value))
                        ' The single quote is doubled so the text can sit inside an SQL literal.
                        Assert.Equal("O''Neil", oLib.CR_fCheckTexto("O'Neil"))
                        ' 3 is padded on the left with zeros to width 4.
                        Assert.Equal("0003", oLib.CR_fAjustaDireita(3, 4, ""))
                    End Sub)
    End Sub

    <Fact>
    Public Sub TraducaoDoSqlPortavel()
        Assert.True(oSQL.CR_Traduz("SELECT * FROM T A LEFT JOIN U B ON (A.x = B.x NULL) WHERE A.c =$[O'x] AND A.n = %12 AND A.d LIKE '%5' AND B.y IS NULL", False))
        ' Traced: the NULL inside the ON parentheses is dropped. $[O'x] becomes a quoted literal
        ' with its quote doubled. %12 becomes 12. '%5' inside quotes and "IS NULL" outside them
        ' stay as written.
        Assert.Equal("SELECT * FROM T A LEFT JOIN U B ON (A.x = B.x) WHERE A.c ='O''x' AND A.n = 12 AND A.d LIKE '%5' AND B.y IS NULL", oSQL.CR_SQLGerado)
        ' A $[ without its closing bracket makes the translation fail.
        Assert.False(oSQL.CR_Traduz("A =$[sem fim", False))
    End Sub

    <Fact>
    Public Sub PrivilegioDoUsuario()
        Dim nivel = HSIS.UsrNivel
        Try
            HSIS.UsrNivel = 1
            ' Characters: access, inclusion/alteration, exclusion, printing.
            Assert.True(CR_f76ChecaUsrPriv("SNNS", CRSegMgr80.crEnumPrivilegios.daImprimir, 1))
            Assert.False(CR_f76ChecaUsrPriv("SNNS", CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 1))
            Assert.False(CR_f76ChecaUsrPriv("SSSN", CRSegMgr80.crEnumPrivilegios.crPrivTdDireitos, 1))
            UI.Run(Sub()
                       UI.AnswerMsgBox(DialogResult.OK)
                       ' This refusal shows a message box, so the call runs inside UI.Run with OK
                       ' queued for it. The message is then expected in UI.Messages as "title |
                       ' text".
                       Assert.False(CR_f76ChecaUsrPriv("", CType(3, CRSegMgr80.crEnumPrivilegios), 0))
                   End Sub)
            Assert.Contains("Privilégio | Usuário sem privilégio para esta operação.", UI.Messages)
            ' Level 0 (administrator) holds every privilege.
            HSIS.UsrNivel = 0
            Assert.True(CR_f76ChecaUsrPriv("", CRSegMgr80.crEnumPrivilegios.crPrivTdDireitos, 1))
        Finally
            ' The level is restored in Finally so a failed assert cannot leave level 1 for other
            ' tests.
            HSIS.UsrNivel = nivel
        End Try
    End Sub

    <Fact>
    Public Sub LicencaSempreRecusa()
        UI.Run(Sub()
                   ' One OK is queued for each of the two refusals below.
                   UI.AnswerMsgBox(DialogResult.OK)
                   UI.AnswerMsgBox(DialogResult.OK)
                   Assert.False(CR_f77VerificaLicenca(0, 0))
                   Assert.False(fVerificaChaveCripto())
               End Sub)
        Assert.Equal("", gVersaoLicenca)
        Assert.Contains(UI.Messages, Function(m) m.StartsWith("Licença | Não foi encontrada uma licença de uso válida"))
    End Sub

    ''' <summary>The start as T_Main runs it: settings, connection, sign-in of the configured user,
    ''' then the licence check stops it with its message.</summary>
    <Fact>
    Public Sub InicioEntraEParaNaLicenca()
        UI.Run(Sub()
                   Assert.True(CR77LibConfig.CR_f77BuscaConfiguracao())
                   Assert.True(CR_f77AbreConexao(RTuser_nivel.RTP_USUARIO_ANONIMO, False, 0, False, "", ""))
                   ' UserID is cleared before sign-in. The user then signed in is expected to be
                   ' ADMIN, with level 0 checked after UI.Run.
                   HConexLoginAtivo.UserID = ""
                   Assert.True(CR_f77Login(False, False, ""))
                   Assert.Equal("ADMIN", HSIS.UsrNome)
                   UI.AnswerMsgBox(DialogResult.OK)
                   Assert.False(CR_f77VerificaLicenca(0, 0))
               End Sub)
        Assert.Equal(0, HSIS.UsrNivel)
    End Sub

    ''' <summary>The company's descriptor sets the company codes; look-ups read the program's tables.</summary>
    <Fact>
    Public Sub EmpresaEConsultasNoBanco()
        UI.Run(Sub()
                   Assert.True(CR77LibConfig.CR_f77BuscaConfiguracao())
                   Assert.True(CR_f77AbreConexao(RTuser_nivel.RTP_USUARIO_ANONIMO, False, 0, False, "", ""))
                   ' With CodEmpresa set to "001", CR_f77IniciaEmpresa is expected to set
                   ' P_EmpLotac to the same code.
                   HSIS.CodEmpresa = "001"
                   Assert.True(CR_f77IniciaEmpresa())
                   Assert.Equal("001", P_EmpLotac)
                   ' The row is inserted on the program's own connection and deleted in Finally,
                   ' so a failed look-up assert does not leave it behind. An unknown code is
                   ' expected to give an empty name.
                   HSIS.BDConexao.Execute("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', 'TST', 'Lotação de Teste', 0)")
                   Try
                       Assert.Equal("Lotação de Teste", oModObj.CR_fGetNomeLotacao(P_EmpLotac, "TST"))
                       Assert.Equal("", oModObj.CR_fGetNomeLotacao(P_EmpLotac, "NAO"))
                   Finally
                       HSIS.BDConexao.Execute("DELETE FROM LOTACAO WHERE lotCodEmpresa = '001' AND lotCodLotacao = 'TST'")
                   End Try
                   ' A user that is not registered has no access to the module.
                   Dim rec As New CRSegMgr80.RecursoSistema With {.NroModulo = 8, .CodUsuario = "NINGUEM"}
                   rec.BuscaRecurso(CRSegMgr80.crEnumModoBusca.crbkTpItem)
                   ' Retorno is a Short, so the expected value is written as 2S for the user not
                   ' registered in module 8.
                   Assert.Equal(2S, rec.Retorno)
               End Sub)
    End Sub
End Class
