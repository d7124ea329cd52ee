' Replaces the maker's look-ups of its shared personnel data (CR77Lib.oModObj, CR77Lib.oFAD):
' names, codes and lists read from the program's tables (people, registrations, workplaces, jobs,
' branches, characteristics, factors) with values passed as parameters.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports CR77LibLogin
Imports VBLibrary.VB6Methods

Namespace CR77Lib
    Public Class CR_ModObj
        ''' <summary>Company whose branches CR_sCarregaFiliais and CR_fGetNomeFilial use (the selected one by default).</summary>
        Public CR_CodEmpresa As String = ""
        Public CR_NroWSAtual As Short
        ''' <summary>The user's restriction in the selected company (see oSegMgr.CR_TipoRestricao).</summary>
        Public CR_TipoRestricao As Short

        Private ReadOnly Property Empresa As String
            Get
                Return If(CR_CodEmpresa = "", HSIS.CodEmpresa, CR_CodEmpresa)
            End Get
        End Property

        ''' <summary>The first column of the first row, "" when there is none or it is NULL.</summary>
        Private Shared Function Valor(ByVal sql As String, ByVal ParamArray valores() As Object) As String
            Dim rs = BD.Consulta(sql, valores)
            Return If(rs.EOF, "", rs.Fields(0).Value & "")
        End Function

        ''' <summary>Description of a characteristic: the table named by the kind (AREA, ESTADO, NIVELCUR, ...).</summary>
        Public Function CR_fGetDescrCarac(ByVal Tipo As String, ByVal Codigo As String) As String
            If Not Regex.IsMatch(Tipo, "^[A-Za-z_][A-Za-z0-9_]*$") Then Return ""
            Return Valor("SELECT cadDenominacao FROM " & Tipo & " WHERE cadCodDetAssunto = ?", Trim(Codigo))
        End Function

        Public Function CR_fGetNomeLotacao(ByVal CodEmpresa As String, ByVal CodLotacao As String) As String
            Return Valor("SELECT lotDenominacao FROM LOTACAO WHERE lotCodEmpresa = ? AND lotCodLotacao = ?", CodEmpresa, Trim(CodLotacao))
        End Function

        Public Function CR_f76GetNomeCargo(ByVal CodEmpresa As String, ByVal CodCargo As String) As String
            Return Valor("SELECT Denominacao FROM CES_CARGO WHERE CodEmpresa = ? AND CodCargo = ?", CodEmpresa, Trim(CodCargo))
        End Function

        Public Function CR_fGetNomePessoa(ByVal CodPessoa As Integer) As String
            Return Valor("SELECT pesNomeExtenso FROM PESSOA_PESS WHERE pesCodPessoa = ?", CodPessoa)
        End Function

        Public Function CR_fGetNomeFilial(ByVal NroFilial As Short) As String
            Return Valor("SELECT filNomeFilial FROM FILIAL WHERE filCodEmpresa = ? AND filNroFilial = ?", Empresa, NroFilial)
        End Function

        Public Function CR_fGetConceito(ByVal CodConceito As String) As String
            Return Valor("SELECT conDenominacao FROM TRN_CONCEITO WHERE conCodConceito = ?", Trim(CodConceito))
        End Function

        Public Function CR_fGetNomeGrupoQuestaoAvalEfic(ByVal CodGrupo As String) As String
            Return Valor("SELECT egrDenominacao FROM TRN_QUESTAOAVAL_GRUPO WHERE egrCodGrupo = ?", Trim(CodGrupo))
        End Function

        ''' <summary>Title of answer column NroResposta of an efficacy question type.</summary>
        Public Function CR_fGetTituloRespAvalEfic(ByVal TipoQuestao As Short, ByVal NroResposta As Short) As String
            Return Valor("SELECT etcTituloColuna FROM TRN_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao = ? AND etcNroOrdem = ?", TipoQuestao, NroResposta)
        End Function

        Public Function CR_f76GetNomeGrupoFator(ByVal CodGrupoFator As String) As String
            Return Valor("SELECT DenominacaoGrupo FROM CAD_GRUPO_FATOR WHERE CodGrupoFator = ?", CodGrupoFator)
        End Function

        Public Function CR_f76GetDescrFator(ByVal CodGrupoFator As String, ByVal CodFator As String, ByVal NroGrau As Short) As String
            Return Valor("SELECT DenominacaoFator FROM CAD_FATOR WHERE CodGrupoFator = ? AND CodFator = ?", CodGrupoFator, CodFator)
        End Function

        Public Function CR_f76GetDescrGrau(ByVal CodGrupoFator As String, ByVal CodFator As String, ByVal NroGrau As Short) As String
            Return Valor("SELECT DescricaoGrau FROM CAD_FATOR_GRAU WHERE CodFator = ? AND OrdemGrau = ?", CodFator, NroGrau)
        End Function

        ''' <summary>The person's grade in a factor (CRL_PESSOA_PERFIL); 0 when none.</summary>
        Public Sub CR_f76GetGrauCrl(ByVal CodPessoa As Integer, ByVal CodGrupoFator As String, ByVal CodFator As String, ByRef Grau As Short)
            Grau = CShort(Val(Valor("SELECT OrdemGrau FROM CRL_PESSOA_PERFIL WHERE CodPessoa = ? AND CodGrupoFator = ? AND CodFator = ?", CodPessoa, CodGrupoFator, CodFator)))
        End Sub

        ''' <summary>The grade a job requires in a factor and the gap accepted (CES_CARGO_ESPECIFICACAO); 0 when none.</summary>
        Public Sub CR_f76GetGrauEspecificacao(ByVal CodEmpresa As String, ByVal CodCargo As String, ByVal CodGrupoFator As String, ByVal CodFator As String, ByRef Grau As Short, ByRef GapAceito As Short)
            Dim rs = BD.Consulta("SELECT NroGrau, GapAceito FROM CES_CARGO_ESPECIFICACAO WHERE CodEmpresa = ? AND CodCargo = ? AND CodGrupoFator = ? AND CodFator = ?", CodEmpresa, CodCargo, CodGrupoFator, CodFator)
            Grau = If(rs.EOF, 0S, CShort(Val(rs.Fields("NroGrau").Value & "")))
            GapAceito = If(rs.EOF, 0S, CShort(Val(rs.Fields("GapAceito").Value & "")))
        End Sub

        ''' <summary>Type (0 text, 1 number, 2 date), size, decimals, legend and pick-list flag of a
        ''' selection attribute; 0 when the attribute is unknown.</summary>
        Public Function CR_f76GetAtributo(ByVal CodAtributo As Short, ByRef Tipo As Short, ByRef Tamanho As Short, ByRef Decimais As Short, ByRef Legenda As String, ByRef PickList As Short) As Short
            Dim rs = BD.Consulta("SELECT atrTipoAtributo, atrTamanho, atrDecimais, atrLegenda, atrPickList FROM TRN_ATRIBUTO WHERE atrCodAtributo = ?", CodAtributo)
            If rs.EOF Then Return 0
            Tipo = CShort(Val(rs.Fields("atrTipoAtributo").Value & ""))
            Tamanho = CShort(Val(rs.Fields("atrTamanho").Value & ""))
            Decimais = CShort(Val(rs.Fields("atrDecimais").Value & ""))
            Legenda = rs.Fields("atrLegenda").Value & ""
            PickList = CShort(Val(rs.Fields("atrPickList").Value & ""))
            Return 1
        End Function

        ''' <summary>The person's schedule code (PESSOA_FIS_FUNC).</summary>
        Public Function CR_f76GetCodHorario(ByVal CodPessoa As Integer) As String
            Return Valor("SELECT pffCodHorario FROM PESSOA_FIS_FUNC WHERE pffCodPessoa = ?", CodPessoa)
        End Function

        ''' <summary>True when every job code of the company's jobs is a number.</summary>
        Public Function CR_f76CodCargoNumerico() As Boolean
            Dim rs = BD.Consulta("SELECT CodCargo FROM CES_CARGO WHERE CodEmpresa = ?", P_EmpCargo)
            If rs.EOF Then Return False
            Do While Not rs.EOF
                If Not IsNumeric(rs.Fields("CodCargo").Value) Then Return False
                rs.MoveNext()
            Loop
            Return True
        End Function

        ''' <summary>Full path of a user report or document file (RELDOC_DETAL) in the reports folder.</summary>
        Public Function CR_f76GetNomeExtRel(ByVal CodIdent As String, ByVal CodDetal As String) As String
            Dim nome = Valor("SELECT rldNomeExt FROM RELDOC_DETAL WHERE rldCodIdent = ? AND rldCodDetal = ?", CodIdent, CodDetal)
            Return If(nome = "", "", CR_f76MontaNomeExterno(nome))
        End Function

        Public Function CR_f77ExisteColunaTabela(ByVal Tabela As String, ByVal Coluna As String) As Boolean
            Return f77ExisteColunaTabela(Tabela, Coluna)
        End Function

        ''' <summary>True, after telling the user, when the caller's query finds rows that use the record.</summary>
        Public Function CR_fNaoPodeExcluir(ByVal Sql As String, ByVal Onde As String) As Boolean
            Dim rs = HSIS.BDConexao.Execute(Sql)
            If rs.EOF Then Return False
            MsgBox6("Exclusão não permitida: o registro é usado em " & Onde & ".", MsgBoxStyle.Critical, "Exclusão")
            Return True
        End Function

        ' ---- registrations (MATRICULA_EXTERNA) ----

        ''' <summary>Tipo 2: the person code of a registration number; tipo 1: the registration number
        ''' of a person. Situacao 3 leaves out dismissed people (situation '3'); branch 0 means any
        ''' branch and an empty grouping any grouping. -1 when nothing matches.</summary>
        Public Function CR_fGetMatrOuPessoa(ByVal CodEmpresa As String, ByVal NroFilial As Short, ByVal CodAgrupMatr As String, ByVal CodPessoa As Integer, ByVal Matricula As Long, ByVal Situacao As Short, ByVal Tipo As Short) As Integer
            Dim sql = "SELECT mteCodPessoa, mteNroMatrExterno FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ? AND (? = '' OR mteCodAgrupMatr = ?) AND (? = 0 OR mteNroFilial = ?)" &
                      If(Situacao = 3, " AND (mteUltSituacao IS NULL OR mteUltSituacao <> '3')", "") &
                      If(Tipo = 2, " AND mteNroMatrExterno = ?", " AND mteCodPessoa = ?")
            Dim rs = BD.Consulta(sql, CodEmpresa, CodAgrupMatr, CodAgrupMatr, NroFilial, NroFilial, If(Tipo = 2, Matricula, CLng(CodPessoa)))
            If rs.EOF Then Return -1
            Return CInt(rs.Fields(If(Tipo = 2, "mteCodPessoa", "mteNroMatrExterno")).Value)
        End Function

        ''' <summary>The lowest registration number of the company, grouping and branch (0 when none).</summary>
        Public Function CR_fGetMatrInicial(ByVal CodEmpresa As String, ByVal FiltroFilial As Short, ByVal NroFilial As Short, ByVal CodAgrupMatr As String, ByVal Candidato As Short, ByVal ComDemitidos As Boolean) As Integer
            Return CInt(Val(Valor("SELECT MIN(mteNroMatrExterno) FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ? AND (? = '' OR mteCodAgrupMatr = ?) AND (? = 0 OR mteNroFilial = ?) AND mteCandidato = ?" &
                                  If(ComDemitidos, "", " AND (mteUltSituacao IS NULL OR mteUltSituacao <> '3')"), CodEmpresa, CodAgrupMatr, CodAgrupMatr, FiltroFilial, FiltroFilial, Candidato)))
        End Function

        Public Function CR_fGetMatrExterna(ByVal CodPessoa As Integer) As String
            Return Valor("SELECT mteNroMatrExterno FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", CodPessoa)
        End Function

        Public Function CR_fGetEmpresaPessoa(ByVal CodPessoa As Integer) As String
            Return Valor("SELECT mteCodEmpresa FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", CodPessoa)
        End Function

        ''' <summary>0 employee, 1 candidate; -1 when the person has no registration.</summary>
        Public Function CR_f77GetmteCandidato(ByVal CodPessoa As Integer) As Short
            Dim v = Valor("SELECT mteCandidato FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", CodPessoa)
            Return If(v = "", -1S, CShort(Val(v)))
        End Function

        ''' <summary>The person's last situation as two digits ("01" active, "03" dismissed); "" when none.</summary>
        Public Function CR_fGetSitFuncPessoa(ByVal CodPessoa As Integer) As String
            Dim v = Valor("SELECT mteUltSituacao FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", CodPessoa).Trim()
            Return If(v = "", "", Right("00" & v, 2))
        End Function

        ''' <summary>The registration grouping when the person types use only one ("" otherwise).</summary>
        Public ReadOnly Property CR_fUnicoAgrupMatr As String
            Get
                Dim rs = BD.Consulta("SELECT DISTINCT tppCodAgrupMatr FROM TIPO_PESSOA")
                If rs.EOF Then Return ""
                Dim unico = rs.Fields(0).Value & ""
                rs.MoveNext()
                Return If(rs.EOF, unico, "")
            End Get
        End Property

        ' ---- workplaces, leave and dismissal ----

        ''' <summary>The person's current workplace (PESSOA_FUNC) in the company; False when none.</summary>
        Public Function CR_fGetLotacaoPessoa(ByVal CodPessoa As Integer, ByVal CodEmpresa As String, ByRef CodLotacao As String, ByRef NomeLotacao As String) As Boolean
            CodLotacao = Valor("SELECT pfuCodLotacao FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", CodPessoa).Trim()
            NomeLotacao = If(CodLotacao = "", "", CR_fGetNomeLotacao(CodEmpresa, CodLotacao))
            Return CodLotacao <> ""
        End Function

        ''' <summary>The person's workplace on a date, from the workplace history (PESSOA_HIST_LOTACAO):
        ''' the last change on or before the date. CodLotacao is "" when there is none; DataLotacao
        ''' gets the date of that change.</summary>
        Public Function CR_fGetLotHistPessoa(ByVal CodPessoa As Integer, ByVal Data As Object, ByRef CodLotacao As String, ByRef NomeLotacao As String, ByRef DataLotacao As Object) As Boolean
            Dim d As Date
            If Not oLib.LeData(Data, d) Then d = Today
            Dim rs = BD.Consulta("SELECT hlpCodLotacao, hlpDataInicio FROM PESSOA_HIST_LOTACAO WHERE hlpCodPessoa = ? AND hlpDataInicio <= ? ORDER BY hlpDataInicio DESC", CodPessoa, d)
            CodLotacao = If(rs.EOF, "", (rs.Fields("hlpCodLotacao").Value & "").Trim())
            NomeLotacao = If(CodLotacao = "", "", CR_fGetNomeLotacao(P_EmpLotac, CodLotacao))
            DataLotacao = If(rs.EOF, Nothing, rs.Fields("hlpDataInicio").Value)
            Return True
        End Function

        ''' <summary>Tipo 1: True when the person has holidays overlapping the period; tipo 2: True when
        ''' the person is dismissed, or to be, by the period's end.</summary>
        Public Function CR_fPessoaComFeriasRescisao(ByVal CodPessoa As Integer, ByVal Tipo As Short, ByVal DataInicio As Object, ByVal DataTermino As Object) As Boolean
            Dim ini, fim As Date
            If Not oLib.LeData(DataInicio, ini) OrElse Not oLib.LeData(DataTermino, fim) Then Return False
            If Tipo = 2 Then Return Valor("SELECT COUNT(*) FROM PESSOA_FIS_FUNC WHERE pffCodPessoa = ? AND pffDtRescisao <= ?", CodPessoa, fim) <> "0"
            Return Valor("SELECT COUNT(*) FROM PESSOA_AFASTAMENTO WHERE afsCodPessoa = ? AND afsTipo = 'F' AND afsDataInicio <= ? AND afsDataTermino >= ?", CodPessoa, fim, ini) <> "0"
        End Function

        ''' <summary>1, with the leave's dates (dd/MM/yyyy), when the person has a leave overlapping the period; 0 otherwise.</summary>
        Public Function CR_f77SePessTemAfast(ByVal CodPessoa As Integer, ByVal DataInicio As Object, ByVal DataTermino As Object, ByRef InicioAfast As String, ByRef TerminoAfast As String) As Short
            Dim ini, fim As Date
            If Not oLib.LeData(DataInicio, ini) OrElse Not oLib.LeData(DataTermino, fim) Then Return 0
            Dim rs = BD.Consulta("SELECT afsDataInicio, afsDataTermino FROM PESSOA_AFASTAMENTO WHERE afsCodPessoa = ? AND afsTipo = 'A' AND afsDataInicio <= ? AND afsDataTermino >= ? ORDER BY afsDataInicio", CodPessoa, fim, ini)
            If rs.EOF Then Return 0
            InicioAfast = CDate(rs.Fields("afsDataInicio").Value).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            TerminoAfast = CDate(rs.Fields("afsDataTermino").Value).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            Return 1
        End Function

        ''' <summary>True when the user is outside the working hours SIS_USUARIO allows.</summary>
        Public Function CR_f77VerificaRestrHorario(ByVal Usuario As String, ByVal ProcessosAtivos As Short) As Boolean
            Dim rs = BD.Consulta("SELECT HoraInicio, HoraTermino FROM SIS_USUARIO WHERE CodUsuario = ?", UCase(Usuario))
            If rs.EOF OrElse (rs.Fields("HoraInicio").Value & "") = "" OrElse (rs.Fields("HoraTermino").Value & "") = "" Then Return False
            Dim agora = ConvHora2Inteiro(Format(Now, "HH:mm"))
            Return agora < ConvHora2Inteiro(rs.Fields("HoraInicio").Value) OrElse agora > ConvHora2Inteiro(rs.Fields("HoraTermino").Value)
        End Function

        ''' <summary>A time "HH:mm" as minutes after midnight ("08:30" gives 510).</summary>
        Public Function ConvHora2Inteiro(ByVal Hora As Object) As Integer
            Dim partes = (Hora & "").Split(":"c)
            Return CInt(Val(partes(0))) * 60 + If(partes.Length > 1, CInt(Val(partes(1))), 0)
        End Function

        ' ---- courses ----

        ''' <summary>True when the course belongs to the course group (TRN_CURSO_GRUPO_VINC).</summary>
        Public Function CR_f77VerifGrupoCursos(ByVal CodEmpresa As String, ByVal CodCurso As String, ByVal CodCursoGrupo As String) As Boolean
            Return Valor("SELECT COUNT(*) FROM TRN_CURSO_GRUPO_VINC WHERE CodEmpresa = ? AND CodCurso = ? AND CodCursoGrupo = ?", CodEmpresa, CodCurso, CodCursoGrupo) <> "0"
        End Function

        ''' <summary>Events of the company's courses whose training expires within the next Dias days:
        ''' modo 1 only checks, modo 2 shows them. 1 when there are any, 0 otherwise.</summary>
        Public Function CR_fVerifVctoCursos(ByVal CodEmpresa As String, ByVal Modo As Short, ByVal Dias As Short) As Short
            Dim rs = BD.Consulta("SELECT E.eveCodCurso, C.crsTituloCurso, E.eveCodEvento, E.eveTituloEvento, E.eveDataVencimento" &
                                 " FROM TRN_EVENTO E JOIN EMPRESA_DESCRITOR D ON E.eveCodEmpresa = D.dcrCodEmpCurso" &
                                 " LEFT JOIN TRN_CURSO C ON C.crsCodEmpresa = E.eveCodEmpresa AND C.crsCodCurso = E.eveCodCurso" &
                                 " WHERE D.dcrCodEmpresa = ? AND E.eveDataVencimento BETWEEN CURRENT_DATE AND CURRENT_DATE + INTERVAL ? DAY" &
                                 " ORDER BY E.eveDataVencimento, E.eveCodCurso", CodEmpresa, CInt(Dias))
            If rs.EOF Then Return 0
            If Modo = 2 Then
                Dim linhas As New List(Of String)
                Do While Not rs.EOF
                    linhas.Add(CDate(rs.Fields("eveDataVencimento").Value).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "  " &
                               rs.Fields("eveCodCurso").Value & " - " & rs.Fields("crsTituloCurso").Value & " / " & rs.Fields("eveCodEvento").Value & " - " & rs.Fields("eveTituloEvento").Value)
                    rs.MoveNext()
                Loop
                CR77LibView.MostraLista("Cursos com vencimento nos próximos " & Dias & " dias", linhas)
            End If
            Return 1
        End Function

        ' ---- lists ----

        ''' <summary>Fills a combo with the enabled branches of the company (text "0001", item data the
        ''' number) and selects the first; modes 1 and 3 put "TODAS" (item data 0) first.</summary>
        Public Sub CR_sCarregaFiliais(ByVal Lista As Object, ByVal Modo As Short)
            Lista.Clear()
            If Modo = 1 Or Modo = 3 Then AdicionaItem(Lista, "TODAS", 0)
            Dim rs = BD.Consulta("SELECT filNroFilial FROM FILIAL WHERE filCodEmpresa = ? AND (filHabilitado = 0 OR filHabilitado IS NULL) ORDER BY filNroFilial", Empresa)
            Do While Not rs.EOF
                AdicionaItem(Lista, oLib.CR_fAjustaDireita(rs.Fields("filNroFilial").Value, 4, ""), CInt(rs.Fields("filNroFilial").Value))
                rs.MoveNext()
            Loop
            If Lista.ListCount > 0 Then Lista.ListIndex = 0
        End Sub

        ''' <summary>Fills a combo with the person types as "code-name": modes 2 and 4 by type code
        ''' (4 with "TODOS" first), mode 5 by registration grouping.</summary>
        Public Sub CR_sCarregaTpPess(ByVal Lista As Object, ByVal Modo As Short)
            Lista.Clear()
            If Modo = 4 Then AdicionaItem(Lista, "TODOS", 0)
            Dim coluna = If(Modo = 5, "tppCodAgrupMatr", "tppCodTipoPessoa")
            Dim rs = BD.Consulta("SELECT " & coluna & " AS Codigo, tppDenominacao FROM TIPO_PESSOA ORDER BY " & coluna)
            Do While Not rs.EOF
                AdicionaItem(Lista, rs.Fields("Codigo").Value & "-" & rs.Fields("tppDenominacao").Value, 0)
                rs.MoveNext()
            Loop
        End Sub

        ''' <summary>Fills a list or combo from any table: each item shows the description in 200
        ''' columns followed by the code (read back from column 201).</summary>
        Public Sub CR_f77pCarregaCboGenerica(ByVal Tabela As String, ByVal CampoDescricao As String, ByVal CampoDescricao2 As String, ByVal CampoCodigo As String, ByVal Filtro As String, ByVal Limpa As Boolean, ByVal Ordem As String, ByVal Lista As Object, ByVal ComBranco As Boolean)
            If Limpa Then Lista.Clear()
            If ComBranco Then AdicionaItem(Lista, "", 0)
            Dim rs = HSIS.BDConexao.Execute("SELECT " & CampoDescricao & ", " & CampoCodigo & " FROM " & Tabela & If(Filtro = "", "", " WHERE " & Filtro) & If(Ordem = "", "", " ORDER BY " & Ordem))
            Do While Not rs.EOF
                AdicionaItem(Lista, Left(rs.Fields(CampoDescricao).Value & "" & Space(200), 200) & rs.Fields(CampoCodigo).Value, 0)
                rs.MoveNext()
            Loop
        End Sub

        ''' <summary>One field of the first row of any table matching the filter ("" when none).</summary>
        Public Sub CR_f77GetGenerica(ByVal Tabela As String, ByVal Campo As String, ByVal Campo2 As String, ByVal Campo3 As String, ByVal Filtro As String, ByVal Todos As Boolean, ByVal CampoRetorno As String, ByRef Resultado As String)
            Dim rs = HSIS.BDConexao.Execute("SELECT " & Campo & " FROM " & Tabela & If(Filtro = "", "", " WHERE " & Filtro))
            Resultado = If(rs.EOF, "", rs.Fields(Campo).Value & "")
        End Sub

        Public Function GetTextBoxValue(ByVal Caixa As Object) As String
            Return CRLib80.CRBiblioteca.GetTextBoxValue(Caixa)
        End Function

        Private Shared Sub AdicionaItem(ByVal lista As Object, ByVal texto As String, ByVal dado As Integer)
            lista.AddItem(texto)
            lista.ItemData(lista.NewIndex) = dado
        End Sub
    End Class

    ''' <summary>Module options and registration groupings.</summary>
    Public Module oFAD
        ''' <summary>The registration grouping of a person type (TIPO_PESSOA); 0 when found, 1 when not.</summary>
        Public Function CR_fGetAgrupMatricula(ByVal TipoPessoa As String, ByRef CodAgrupMatr As String) As Short
            Dim rs = BD.Consulta("SELECT tppCodAgrupMatr FROM TIPO_PESSOA WHERE tppCodTipoPessoa = ?", Trim(TipoPessoa))
            CodAgrupMatr = If(rs.EOF, "", rs.Fields(0).Value & "")
            Return If(rs.EOF, 1S, 0S)
        End Function

        ''' <summary>Option NroOpcao of module NroModulo (SIS_OPCAO_MODULO); "0", the default, when not set.</summary>
        Public Sub CR_fGetOpcaoModulo(ByVal NroModulo As Short, ByVal NroOpcao As Short, ByRef Valor As String)
            Dim rs = BD.Consulta("SELECT Valor FROM SIS_OPCAO_MODULO WHERE NroModulo = ? AND NroOpcao = ?", NroModulo, NroOpcao)
            Valor = If(rs.EOF, "0", rs.Fields(0).Value & "")
        End Sub
    End Module
End Namespace
