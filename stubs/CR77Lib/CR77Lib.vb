' Replaces the maker's CR77Lib library: the session globals set from the selected company and its
' descriptor, the start-up steps (connection, boot-up, company start, program version), the
' privilege check, report file names, help, customizations and the licence check. The licence
' check always refuses here: no key exists and nothing passes it. The screen recorder
' (sAbreGravador) is a plain stand-in that says it is not available.
Imports System.IO
Imports System.Windows.Forms
Imports CR77LibLogin
Imports VBLibrary.VB6Methods

Namespace CR77Lib
    Public Enum CR_MsgIcon
        CR_MsgCritico = 16
    End Enum

    ''' <summary>How CR_ExibeErros offers the error: Exit lets the caller retry, Continue only informs.</summary>
    Public Enum CR_TrataErr
        CR_TrataErr_Exit = 0
        CR_TrataErr_Continue = 1
    End Enum

    Public Enum RTuser_nivel
        RTP_USUARIO_ANONIMO = 0
    End Enum

    ''' <summary>A street found by its postal code (CR_f77BuscaLogradouro).</summary>
    Public Class TD_LogrCep
        Public NoLogr As String = ""
        Public Bairro As String = ""
        Public Cidade As String = ""
        Public UnidFed As String = ""
    End Class

    Public Module CR77LibGlobals
        ' Company codes of the selected company's descriptor (EMPRESA_DESCRITOR), set by CR_f77IniciaEmpresa.
        Public P_EmpCurso As String = ""
        Public P_EmpLotac As String = ""
        Public P_EmpCargo As String = ""
        Public P_EmpPrest As String = ""
        Public P_EmpHorar As String = ""
        Public P_EmpCCusto As String = ""
        ''' <summary>1 when registration numbers are unique in the company, not per branch.</summary>
        Public P_InsNumMatr As Short

        ''' <summary>Number of generation processes running (the inactivity lock waits for them).</summary>
        Public I_ProcGeracaoAtivo As Short
        ''' <summary>Minutes of inactivity before the module locks (0 = never), from SIS_USUARIO.</summary>
        Public I_TempoMaxInatividade As Short
        ''' <summary>1 when the user may work only inside the hours of SIS_USUARIO.</summary>
        Public I_RestricaoHorario As Short
        Public I_ModBloqInatRestAcesso As Boolean
        Public I_TempoAnterior As Integer
        Public I_dArgRet As Object
        ''' <summary>Schema prefix of table names (none on MariaDB).</summary>
        Public I_sEsquema As String = ""
        Public I_LogrCep As New TD_LogrCep
        Public FLASH_lCodPessoa As Integer
        Public gsCommand As String = ""
        Public Const CR_SHORT_ZERO As Short = 0

        ' Privilege kinds under the names some screens use them (see CRSegMgr80.crEnumPrivilegios).
        Public Const CR_Inclui As Short = 2, CR_Exclui As Short = 3, crInsert As Short = 2, crDel As Short = 3
        Public Const PRIV_EDICAO As Short = 2, PRIV_EXCLUSAO As Short = 3, PRIV_IMPRESSAO As Short = 4
        Public Const crPRIV_INCLUI As Short = 2, crPRIV_EXCLUI As Short = 3, crPRIV_EXECUTA As Short = 2
        Public Const crPrivINCLUSAO As Short = 2, crPrivEDICAO As Short = 2, crPrivEXCLUSAO As Short = 3
        Public Const crPrivilegioAlt As Short = 2, crPrivilegioExc As Short = 3, crPrivInclui As Short = 2, crPrivExclui As Short = 3
        ' Message styles, titles, numbers and pointers under the names some screens use.
        Public Const crCRITICA As Short = 16, MB_OK As Short = 0, MB_ICONSTOP As Short = 16, MB_ICONINFORMATION As Short = 64
        Public Const MSG22 As Short = 22, MSG24 As Short = 24, C_Critica As String = "Crítica"
        Public Const crDefault As Short = 0, crHourGlass As Short = 11, ProcNormal As Short = 0, ProcExecutg As Short = 11
        ' crVERDADEIRO is the record-is-new mode f77BibliotecaAcervoEdita hands to oBibAcervo.Salva, where 1 inserts.
        Public Const CR_FALSO As Short = 0, CR_VERDADE As Short = -1, crFALSO As Short = 0, crVERDADEIRO As Short = 1
        ''' <summary>Edit modes of the efficacy form header (TRE00640) and the "no error" returns.</summary>
        Public Const TRE00640_INC As Short = 1, TRE00640_EDT As Short = 2, RET_SEMERRO As Short = 0, CR_ERRO_NENHUM As Short = 0
        ''' <summary>The user's privilege string for factors and grades, set by the module's access check.</summary>
        Public P_PrivFatGraus As String = ""

        Public ReadOnly oErr As New CR_Erros
        Public ReadOnly oSQL As New CR_SQL
        Public ReadOnly oRegistry As New CR_Registro
        Public ReadOnly oSegMgr As New CR_SegMgr
        Public ReadOnly oModObj As New CR_ModObj
        Public ReadOnly oAudit As New CR_Audit

        Private mVersaoLicenca As String = ""

        ' oErr's methods, also reached bare by files that import CR77Lib.oErr.
        ''' <summary>Readies the error object for the program App: these messages need nothing from it
        ''' here, so it always succeeds (0).</summary>
        Public Function CR_Inicializa(ByVal App As Object) As Short
            Return 0
        End Function
        Public Function CR_TrataErros(ByVal CodErro As Integer, ByVal Descricao As String, Optional ByVal Icone As Integer = 0, Optional ByVal Onde As String = "") As MsgBoxResult
            Return oErr.CR_TrataErros(CodErro, Descricao, Icone, Onde)
        End Function
        Public Function CR_ExibeErros(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Icone As Integer, ByVal Onde As String, Optional ByVal Modo As Integer = CR_TrataErr.CR_TrataErr_Exit) As MsgBoxResult
            Return oErr.CR_ExibeErros(CodErro, Descricao, Icone, Onde, Modo)
        End Function
        Public Function CR_Msg(ByVal MsgBoxMsgNumber As Integer, Optional ByVal MsgBoxStyle As Integer = 0, Optional ByVal sTitlePadrao As String = "") As MsgBoxResult
            Return oErr.CR_Msg(MsgBoxMsgNumber, MsgBoxStyle, sTitlePadrao)
        End Function

        ''' <summary>Opens HSIS.BDConexao on the server of the settings. False, after the error, when it fails.</summary>
        Public Function CR_f77AbreConexao(ByVal Nivel As RTuser_nivel, ByVal Exclusivo As Boolean, ByVal Tentativas As Integer, ByVal Silencioso As Boolean, ByVal Usuario As String, ByVal Senha As String) As Boolean
            Try
                Dim cn As New ADODB.Connection
                cn.Open("Server=" & CR_oRegConexao.Servidor & ";Port=" & CR_oRegConexao.Porta & ";Database=" & CR_oRegConexao.FonteDados &
                        ";User ID=" & CR_oRegConexao.UserID & ";Password=" & CR_oRegConexao.UserPWD)
                HSIS.BDConexao = cn
                Return True
            Catch ex As Exception
                oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Conexão com o banco de dados", CR_TrataErr.CR_TrataErr_Continue)
                Return False
            End Try
        End Function

        ''' <summary>The licence check. No licence can be had here: it shows the licence message and refuses.</summary>
        Public Function CR_f77VerificaLicenca(ByVal Chave As Integer, ByVal Opcao As Integer) As Boolean
            mVersaoLicenca = ""
            MsgBox6("Não foi encontrada uma licença de uso válida para este módulo." & vbCrLf & "O programa será encerrado.", MsgBoxStyle.Critical, "Licença")
            Return False
        End Function

        ''' <summary>The licence key check: refuses as CR_f77VerificaLicenca does.</summary>
        Public Function fVerificaChaveCripto() As Boolean
            Return CR_f77VerificaLicenca(0, 0)
        End Function

        ''' <summary>The client-key look-up: no key exists here, so it refuses as CR_f77VerificaLicenca does.</summary>
        Public Function fBuscaChaveClienteNaMitadex() As Boolean
            Return CR_f77VerificaLicenca(0, 0)
        End Function

        ''' <summary>The licence version the check found ("" as it finds none).</summary>
        Public ReadOnly Property gVersaoLicenca As String
            Get
                Return mVersaoLicenca
            End Get
        End Property

        ''' <summary>Prepares the session after sign-in: the user's time limits and the module access.</summary>
        Public Function CR_f77BootUp() As Boolean
            Dim rs = BD.Consulta("SELECT RestricaoHorario, TempoMaxInatividade FROM SIS_USUARIO WHERE CodUsuario = ?", UCase(HSIS.UsrNome))
            If rs.EOF Then Return False
            I_RestricaoHorario = CShort(Val(rs.Fields("RestricaoHorario").Value & ""))
            I_TempoMaxInatividade = CShort(Val(rs.Fields("TempoMaxInatividade").Value & ""))
            Dim rec As New CRSegMgr80.RecursoSistema With {.NroModulo = HSIS.NroModulo, .CodUsuario = HSIS.UsrNome}
            rec.BuscaRecurso(CRSegMgr80.crEnumModoBusca.crbkTpItem)
            If rec.Retorno = 2 Then
                MsgBox6("O usuário " & HSIS.UsrNome & " não tem acesso a este módulo.", MsgBoxStyle.Critical, "Acesso")
                Return False
            End If
            oAudit.CR_aNroModulo = HSIS.NroModulo
            oAudit.CR_Registra("Entrada no módulo")
            Return True
        End Function

        ''' <summary>Refuses a second copy of the module on this station.</summary>
        Public Function CR_f77Inicializa(ByVal InstanciaAnterior As Short, ByVal Comando As String, ByVal NroModulo As Short) As Boolean
            If InstanciaAnterior <> 0 Then
                MsgBox6("O módulo " & NroModulo & " já está em execução nesta estação.", MsgBoxStyle.Critical, "Inicialização")
                Return False
            End If
            Return True
        End Function

        ''' <summary>Compares the program's version with the one SIS_VERSAO_PROGRAMA holds for it: 0 same,
        ''' 1 recorded now (first run or newer program), 2 the database belongs to a newer program.</summary>
        Public Function CR_f77VerificaAtualizacao() As Short
            Const Programa = "NorlaVia"
            Dim rs = BD.Consulta("SELECT vpgVersao FROM SIS_VERSAO_PROGRAMA WHERE vpgNomePrograma = ?", Programa)
            Dim atual = Versao(HSIS.VERSAO)
            If Not rs.EOF Then
                Dim gravada = Versao(rs.Fields("vpgVersao").Value & "")
                If gravada = atual Then Return 0
                If gravada > atual Then
                    MsgBox6("Este banco de dados já é usado pela versão " & gravada.ToString() & " do programa." & vbCrLf & "Atualize o programa (versão " & atual.ToString() & ").", MsgBoxStyle.Critical, "Atualização")
                    Return 2
                End If
                BD.Executa("DELETE FROM SIS_VERSAO_PROGRAMA WHERE vpgNomePrograma = ?", Programa)
            End If
            BD.Executa("INSERT INTO SIS_VERSAO_PROGRAMA (vpgNomePrograma, vpgVersao, vpgTamanho, vpgDataHora) VALUES (?, ?, ?, ?)",
                       Programa, HSIS.VERSAO, 0, Format(Now, "dd/MM/yyyy HH:mm:ss"))
            Return 1
        End Function

        Private Function Versao(ByVal texto As String) As Version
            Dim v As Version = Nothing
            Return If(Version.TryParse(texto.Trim(), v), v, New Version(0, 0))
        End Function

        ''' <summary>Sets the P_Emp* codes from the descriptor of the company chosen in HSIS.CodEmpresa.
        ''' False, after a message, when the company has no descriptor.</summary>
        Public Function CR_f77IniciaEmpresa() As Boolean
            Dim rs = BD.Consulta("SELECT * FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = ?", HSIS.CodEmpresa)
            If rs.EOF Then
                MsgBox6("A empresa " & HSIS.CodEmpresa & " não tem descritor cadastrado.", MsgBoxStyle.Critical, "Empresa")
                Return False
            End If
            P_EmpCurso = rs.Fields("dcrCodEmpCurso").Value & ""
            P_EmpLotac = rs.Fields("dcrCodEmpLotac").Value & ""
            P_EmpCargo = rs.Fields("dcrCodEmpCargo").Value & ""
            P_EmpPrest = rs.Fields("dcrCodEmpPrest").Value & ""
            P_EmpHorar = rs.Fields("dcrCodEmpHorar").Value & ""
            P_EmpCCusto = rs.Fields("dcrCodEmpCCusto").Value & ""
            P_InsNumMatr = CShort(Val(rs.Fields("dcrInsNumMatr").Value & ""))
            oModObj.CR_CodEmpresa = HSIS.CodEmpresa
            Return True
        End Function

        ''' <summary>True when the table exists and, unless coluna is "*", has that column.</summary>
        Public Function f77ExisteColunaTabela(ByVal tabela As String, ByVal coluna As String) As Boolean
            Dim sql = "SELECT COUNT(*) AS C FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = ?"
            If coluna = "*" Then Return CInt(BD.Consulta(sql, tabela).Fields("C").Value) > 0
            Return CInt(BD.Consulta(sql & " AND COLUMN_NAME = ?", tabela, coluna).Fields("C").Value) > 0
        End Function

        ''' <summary>Checks one privilege in a privilege string: character 1 access, 2 inclusion and
        ''' alteration, 3 exclusion, 4 printing, each "S" when granted; kind 0 asks for all four. Level-0
        ''' users hold every privilege. Silencioso 0 tells the user when the privilege is missing.</summary>
        Public Function CR_f76ChecaUsrPriv(ByVal Privilegio As String, ByVal Tipo As Integer, Optional ByVal Silencioso As Short = 0) As Boolean
            Dim ok As Boolean
            If HSIS.UsrNivel = 0 Then
                ok = True
            ElseIf Tipo = CRSegMgr80.crEnumPrivilegios.crPrivTdDireitos Then
                ok = UCase(Left(Privilegio & "", 4)) = "SSSS"
            Else
                ok = UCase(Mid(Privilegio & "", Tipo, 1)) = "S"
            End If
            If Not ok And Silencioso = 0 Then MsgBox6("Usuário sem privilégio para esta operação.", MsgBoxStyle.Critical, "Privilégio")
            Return ok
        End Function

        ''' <summary>The signed-in user's privilege string for one item of the module ("" when none is recorded).</summary>
        Public Function CR_f76BuscaPrivilegios(ByVal ModoBusca As Short, ByVal ItemID As String, ByVal Opcao As Short) As String
            Dim rs = BD.Consulta("SELECT Privilegio FROM SIS_PRIVILEGIO WHERE CodUsuario = ? AND NroModulo = ? AND ItemID = ?", UCase(HSIS.UsrNome), HSIS.NroModulo, ItemID)
            Return If(rs.EOF, "", rs.Fields("Privilegio").Value & "")
        End Function

        ''' <summary>Full path of a report file: the reports folder from the settings plus name and ".rpt".</summary>
        Public Function CR_f76MontaNomeExterno(ByVal Nome As String, Optional ByVal a As Object = Nothing, Optional ByVal b As Object = Nothing) As String
            Return CR77LibConfig.DiretorioRelatorios & Nome & If(Path.HasExtension(Nome), "", ".rpt")
        End Function

        ''' <summary>Asks to confirm leaving the module; True (cancel the closing) unless the answer is Yes.</summary>
        Public Function CR_f76ConfirmaEncerramento() As Boolean
            Return MsgBox6("Deseja encerrar o módulo?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Encerramento") <> MsgBoxResult.Yes
        End Function

        ''' <summary>The report selection that keeps a restricted user (restriction above 1) to the branches
        ''' of the user's profiles in that company; "" when unrestricted.</summary>
        Public Function CR_GetSqlRelRestricao(ByVal CodEmpresa As String, ByVal CampoFilial As String, ByVal CampoLotacao As String, ByVal TipoRestricao As Short) As String
            If HSIS.UsrNivel = 0 Or TipoRestricao <= 1 Then Return ""
            Dim filiais As New List(Of String)
            Dim rs = BD.Consulta("SELECT DISTINCT PF.NroFilial FROM SIS_PERFIL_FILIAL PF, SIS_USUARIO_PERFIL UP WHERE PF.CodPerfil = UP.CodPerfil AND UP.CodUsuario = ? AND PF.CodEmpresa = ? ORDER BY PF.NroFilial",
                                 UCase(HSIS.UsrNome), CodEmpresa)
            Do While Not rs.EOF
                filiais.Add(CStr(rs.Fields("NroFilial").Value))
                rs.MoveNext()
            Loop
            If filiais.Count = 0 Then filiais.Add("-1")
            Return " AND " & CampoFilial & " in [" & String.Join(",", filiais) & "]"
        End Function

        ''' <summary>The help file's full path (it lives in the root folder).</summary>
        Public Function CR_f76SetCaminhoAjuda(ByVal Arquivo As String) As String
            Return HSIS.DiretorioRoot & Arquivo
        End Function

        ''' <summary>Makes F1 on the form ask for its help topic (its HelpContextID).</summary>
        Public Sub setaHelpContextID(ByVal Formulario As Form)
            Formulario.KeyPreview = True
            RemoveHandler Formulario.KeyDown, AddressOf TeclaAjuda
            AddHandler Formulario.KeyDown, AddressOf TeclaAjuda
        End Sub

        Private Sub TeclaAjuda(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode <> Keys.F1 Then Return
            Dim topico As Object = 0
            Try
                topico = CallByName(sender, "HelpContextID", CallType.Get)
            Catch ex As MissingMemberException
            End Try
            CR77LibHHelp.CR_s77ObtemAjuda(CR_f76SetCaminhoAjuda("CRTrn77.chm") & "#" & topico)
            e.Handled = True
        End Sub

        ''' <summary>True when a running program shows a window whose title contains the text.</summary>
        Public Function CR_f76Executando(ByVal Titulo As String) As Boolean
            For Each p In Diagnostics.Process.GetProcesses()
                Try
                    If p.MainWindowTitle.IndexOf(Titulo, StringComparison.OrdinalIgnoreCase) >= 0 Then Return True
                Catch ex As Exception
                End Try
            Next
            Return False
        End Function

        ''' <summary>The street of a postal code (LOGRADOURO_CEP); False when the code is unknown.</summary>
        Public Function CR_f77BuscaLogradouro(ByVal Logradouro As String, ByVal Cep As String, ByRef Endereco As TD_LogrCep) As Boolean
            Dim rs = BD.Consulta("SELECT * FROM LOGRADOURO_CEP WHERE lgrCEP = ?", Cep.Replace("-", "").Trim())
            If rs.EOF Then Return False
            Endereco = New TD_LogrCep With {.NoLogr = rs.Fields("lgrNome").Value & "", .Bairro = rs.Fields("lgrBairro").Value & "",
                                           .Cidade = rs.Fields("lgrCidade").Value & "", .UnidFed = rs.Fields("lgrUF").Value & ""}
            Return True
        End Function

        ''' <summary>The screen recorder is not available here: a plain stand-in that says so.</summary>
        Public Sub sAbreGravador()
            MsgBox6("O gravador de tela não está disponível neste ambiente.", MsgBoxStyle.Information, "Gravador")
        End Sub

        Private ReadOnly Customizacoes As New List(Of Integer)

        ''' <summary>Starts the command line that SIS_CUSTOMIZACAO holds for the module and key.</summary>
        Public Sub CR_s77ExecutaCustomizacao(ByVal NroModulo As Short, ByVal Chave As String)
            Dim rs = BD.Consulta("SELECT Comando FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? AND Chave = ?", NroModulo, Chave)
            If rs.EOF Then
                MsgBox6("Customização '" & Chave & "' não cadastrada.", MsgBoxStyle.Critical, "Customização")
                Return
            End If
            Try
                Customizacoes.Add(Shell(rs.Fields("Comando").Value & "", AppWinStyle.NormalFocus))
                oAudit.CR_Registra("Customização " & Chave)
            Catch ex As Exception
                oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Customização " & Chave, CR_TrataErr.CR_TrataErr_Continue)
            End Try
        End Sub

        ''' <summary>Ends the customizations started in this session that are still running.</summary>
        Public Sub CR_s77FechaCustomizacoes()
            For Each id In Customizacoes
                Try
                    Diagnostics.Process.GetProcessById(id).Kill()
                Catch ex As Exception
                End Try
            Next
            Customizacoes.Clear()
        End Sub

        ''' <summary>Closes the progress window of CR_fSetProgresso.</summary>
        Public Sub CR_sResetProgresso()
            CR77LibView.FechaProgresso()
        End Sub
    End Module

    ''' <summary>The data the reports log on with (server, database, user, password from the settings).</summary>
    Public Module CR_oRegConexao
        Public FonteDados As String = ""
        Public UserID As String = ""
        Public UserPWD As String = ""
        Friend Servidor As String = ""
        Friend Porta As String = ""
    End Module
End Namespace
