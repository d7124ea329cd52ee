' Replaces the maker's selection-profile library (the global I_PERFIL): the profile being edited
' (identification P_pfl*, attribute condition P_pra*, factor P_prf*) and PFL_fExecSelecao, which
' runs a selection into TRN_RESULT_PSQATR for this station and company.
Imports CR77LibLogin

Namespace CR77Lib
    ''' <summary>The selection profile in use; its members are also globals written bare.</summary>
    Public Module I_PERFIL
        Public P_pflIdentif As String = "", P_pflDescricao As String = "", P_pflDenom As String = ""
        Public P_pflCodCurso As String = "", P_pflCodEvento As String = ""
        Public P_pflModoOperacao As Short
        Public P_praNroSeq As Short, P_praCodAtributo As Short, P_praTipoAtrib As Short
        Public P_praValor As String = ""
        Public P_praAbreParent As Short, P_praFechaParent As Short, P_praCondicao As Short, P_praLigacao As Short
        Public P_prfCodGrupoFator As String = "", P_prfCodFator As String = ""
        Public P_prfNroGrau As Short, P_prfModoEdicao As Short

        ''' <summary>
        ''' Runs the selection of profile pIdentif over the registrations (MATRICULA_EXTERNA) of the
        ''' company (pEscopo 0) or of all companies (1), among the people pCandidatos names (0 all,
        ''' 1 candidates, 2 employees, 3 active ones, 4 dismissed ones, 5 candidates and active
        ''' ones, 6 candidates and dismissed ones). Each person is marked for meeting the attribute
        ''' conditions (TRN_IDENT_ATR, on the person column TRN_ATRIBUTO.atrCampo names) and the
        ''' factors (TRN_IDENT_FAT against CRL_PESSOA_PERFIL); pFormaAval keeps those meeting the
        ''' attributes (0), the factors (1), either (2) or both (3). The result replaces the
        ''' station's rows of the company in TRN_RESULT_PSQATR; returns how many people it holds.
        ''' </summary>
        Public Function PFL_fExecSelecao(ByVal pEscopo As Short, ByVal pIdentif As String, ByVal pFormaAval As Short, ByVal pCandidatos As Short) As Short
            Dim valores As New List(Of Object)({HSIS.NroEstacao, HSIS.CodEmpresa})
            Dim sql As String = "INSERT INTO TRN_RESULT_PSQATR (setNroEstacao, setCodEmpresa, setCodPessoa, setMatricula, setCodEmpPessoa, setNomePessoa, setOrigAtr, setOrigFat)" &
                " SELECT DISTINCT ?, ?, mteCodPessoa, mteNroMatrExterno, mteCodEmpresa, mteNomeExtenso, CASE WHEN " & Atributos(pIdentif, valores) &
                " THEN 1 ELSE 0 END AS atr, CASE WHEN " & Fatores(pIdentif, valores) & " THEN 1 ELSE 0 END AS fat" &
                " FROM MATRICULA_EXTERNA LEFT JOIN PESSOA_PESS ON pesCodPessoa = mteCodPessoa" &
                " LEFT JOIN PESSOA_FIS_FUNC ON pffCodPessoa = mteCodPessoa LEFT JOIN PESSOA_FUNC ON pfuCodPessoa = mteCodPessoa" &
                " WHERE (? = 1 OR mteCodEmpresa = ?)" &
                " AND LOCATE(CASE WHEN mteCandidato = 1 THEN 'C' WHEN TRIM(mteUltSituacao) = '3' THEN 'D' ELSE 'A' END, ?) > 0" &
                " HAVING " & Choose(pFormaAval + 1, "atr = 1", "fat = 1", "atr = 1 OR fat = 1", "atr = 1 AND fat = 1")
            valores.AddRange({pEscopo, HSIS.CodEmpresa, Choose(pCandidatos + 1, "CAD", "C", "AD", "A", "D", "CA", "CD")})
            BD.Executa("DELETE FROM TRN_RESULT_PSQATR WHERE setNroEstacao = ? AND setCodEmpresa = ?", HSIS.NroEstacao, HSIS.CodEmpresa)
            BD.Executa(sql, valores.ToArray())
            Return CShort(BD.Consulta("SELECT COUNT(*) FROM TRN_RESULT_PSQATR WHERE setNroEstacao = ? AND setCodEmpresa = ?", HSIS.NroEstacao, HSIS.CodEmpresa).Fields(0).Value)
        End Function

        ''' <summary>The attribute conditions as one SQL condition (false when there are none), with
        ''' their parentheses and links (1 E, 2 OU); condition codes as f77Selecao shows them.</summary>
        Private Function Atributos(ByVal pIdentif As String, ByVal valores As List(Of Object)) As String
            Dim texto = ""
            Dim rs = BD.Consulta("SELECT idaAbreParentese, idaFechaParentese, idaCondicao, idaValorAtributo, idaLigacao, atrCampo, atrTipoAtributo" &
                " FROM TRN_IDENT_ATR LEFT JOIN TRN_ATRIBUTO ON atrCodAtributo = idaCodAtributo" &
                " WHERE idaCodEmpresa = ? AND idaCodIdent = ? ORDER BY idaNroSequencial", HSIS.CodEmpresa, pIdentif)
            Do While Not rs.EOF
                Dim valor As Object = rs.Fields("idaValorAtributo").Value & ""
                Dim condicao = CInt(Val(rs.Fields("idaCondicao").Value & ""))
                Select Case condicao
                    Case 6 : valor = valor & "%"
                    Case 7 : valor = "%" & valor & "%"
                    Case Else
                        Select Case Val(rs.Fields("atrTipoAtributo").Value & "")
                            Case 1 : valor = CDbl(valor)
                            Case 2 : valor = CDate(valor)
                        End Select
                End Select
                valores.Add(valor)
                Dim campo = rs.Fields("atrCampo").Value & ""
                texto &= If(Val(rs.Fields("idaAbreParentese").Value & "") = 1, "(", "") & If(campo = "", "NULL", campo) &
                    Choose(condicao + 1, " = ", " > ", " < ", " >= ", " <= ", " <> ", " LIKE ", " LIKE ") & "?" &
                    If(Val(rs.Fields("idaFechaParentese").Value & "") = 1, ")", "") & Liga(rs.Fields("idaLigacao").Value)
                rs.MoveNext()
            Loop
            Return If(texto = "", "0 = 1", "(" & texto & ")")
        End Function

        ''' <summary>The factor rows f77Selecao shows (those of a factor in CAD_FATOR) as one SQL condition
        ''' (false when there are none). idfLigacao packs the kind (0 grade, 6 factor), the test (+3 for
        ''' "&lt;&gt;") and the link (+1 E, +2 OU), as f76SelecaoFatorEdita saves it: a grade row asks
        ''' for the person's grade of the factor (CRL_PESSOA_PERFIL), a factor row for the factor at any grade.</summary>
        Private Function Fatores(ByVal pIdentif As String, ByVal valores As List(Of Object)) As String
            Dim texto = ""
            Dim rs = BD.Consulta("SELECT TRN_IDENT_FAT.* FROM TRN_IDENT_FAT, CAD_FATOR WHERE idfCodGrupoFator = CodGrupoFator AND idfCodFator = CodFator" &
                " AND idfCodEmpresa = ? AND idfCodIdent = ? ORDER BY idfCodGrupoFator, idfCodFator, idfCodGrau", HSIS.CodEmpresa, pIdentif)
            Do While Not rs.EOF
                Dim ligacao = CInt(Val(rs.Fields("idfLigacao").Value & ""))
                valores.AddRange({rs.Fields("idfCodGrupoFator").Value, rs.Fields("idfCodFator").Value})
                If ligacao < 6 Then valores.Add(CInt(rs.Fields("idfCodGrau").Value))
                texto &= If(Val(rs.Fields("idfAbreParentese").Value & "") = 1, "(", "") & If((ligacao \ 3) Mod 2 = 1, "NOT ", "") &
                    "EXISTS (SELECT 1 FROM CRL_PESSOA_PERFIL WHERE CodPessoa = mteCodPessoa AND CodGrupoFator = ? AND CodFator = ?" &
                    If(ligacao < 6, " AND OrdemGrau = ?", "") & ")" & If(Val(rs.Fields("idfFechaParentese").Value & "") = 1, ")", "") & Liga(ligacao Mod 3)
                rs.MoveNext()
            Loop
            Return If(texto = "", "0 = 1", "(" & texto & ")")
        End Function

        Private Function Liga(ByVal codigo As Object) As String
            Select Case Val(codigo & "")
                Case 1 : Return " AND "
                Case 2 : Return " OR "
            End Select
            Return ""
        End Function
    End Module
End Namespace
