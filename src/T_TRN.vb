' Holds the shared state of a training module and the routines its screens call against the
' database through HSIS.BDConexao. Module-level fields carry selections and modes between screens.
' T_sCarregaOpcoes fills T_Opcoes, whose CursoPorDisciplina flag changes how T_fBuscaDadosEvento
' computes the hours it writes into T_RegCurso. T_fBuscaDataFecham reads its plan key from
' T_PlnCap, so those fields must be set first. Other routines check course validity, list skills,
' write curriculum rows, move resource stock and read account names. T_fVerificaAcesso turns
' per-item privileges into enabled or disabled menus and toolbar buttons on FMDI and stores them
' in T_Priv.
Imports VBLibrary
Imports CRSegMgr80

Module T_TRN
    'MODIFICADO A PARTIR da versão 5.60-

    'AUX. PARA VALIDACOES DE TELA
    Public T_RegCurso As TD_RegCurso
    ''' <summary>
    ''' Written by T_fVerificaAcesso only for non-master users, and only for items whose group check
    ''' passed; the other fields keep their earlier values.
    ''' </summary>
    Public T_Priv As TD_Privilegio
    ''' <summary>
    ''' Working array of item codes and privileges that T_fVerificaAcesso sizes and erases itself,
    ''' so it holds nothing between calls.
    ''' </summary>
    Public T_Rec() As TD_Recurso
    ''' <summary>
    ''' T_fBuscaDataFecham uses CodPlano, VERSAO and Revisão from this record as its key, so a
    ''' screen must fill them before calling it.
    ''' </summary>
    Public T_PlnCap As TD_UptPlanoCap
    ''' <summary>
    ''' Filled by T_sCarregaOpcoes. T_fBuscaDadosEvento reads CursoPorDisciplina, so options should
    ''' be loaded before event data is fetched.
    ''' </summary>
    Public T_Opcoes As TD_OpcaoModulo
    Public T_Retorno As Boolean
    ''' <summary>
    ''' The bound 6 is the upper index, so the array has seven slots, 0 through 6.
    ''' </summary>
    Public vCateg(6) As String
    Public T_ModoOperacao As Short 'MODO DE ABERTURA DAS TELAS
    Public T_ModoResumo As Short 'MODO DE SELEÇÃO = 0->INDIVIDUAL 1->RESUMO +1->COM RESUMOS
    Public T_itrModoAbre As Short
    Public T_recQuantidade As Double
    Public T_recVlrUnit As Double
    Public T_locModoAbre As Short
  
    'TD_TreinamCarga
    Public T_crsModoAbre As Short
    Public T_crsAlterouNome As Boolean
    Public T_tcrQuantUsada As Single
    Public T_tcrQuantDifer As Single
    Public T_tcrFatorUso As Single
    Public T_tcrPreco As Double
    'TD_TreinamFator-TD_TreinamHist-TELA TrEvMov
    Public T_tmrDataMovim As Object
    Public T_tmrNroLanc As Short
    Public T_tmrQuantMov As Double
    Public T_tmrPrecoMov As Double
    Public T_tmrTipoMov As Short
    Public T_tmrModoEdMov As Short
    Public T_eveDataInicio As Object
    Public T_eveDataFim As Object
    Public T_eveStatus As Short
    Public T_eveAlterouCusto As Boolean
    Public T_tceNroLanc As Short
    Public T_tceDataLanc As Object
    Public T_tceValor As Double

    'TELA TrParticip
    Public T_parNroInscr As Integer
    Public T_parProxNInscr As Integer
    Public T_parOrigem As Short
    Public T_evpCodPessoa As Integer
    Public T_evpMatricula As Integer
    Public T_evpInstrut() As String
    Public T_evpRateioIndiv As Double
    Public T_evpNroParticip As Short

    'TELA TrConceito
    Public T_conCateg As Short
    Public T_conMinimo As Single
    Public T_conMaximo As Single

    'TELA TrBibl
    Public T_bibModoAbre As Short
    Public T_bibCodObra As Integer

    'TELA TrAvResp
    Public T_QST() As TD_Questao
    Public T_avrNroQuestao As Short
    Public T_avrNroColunas As Short
    Public T_avrTpQuestao As Short
    Public T_avrModoOperacao As Short
    'TELA TrEvMostraNota
    Public T_arcDtInicio As Object
    Public T_arcDtFim As Object
    'TELA TrAvEfTabulacao
    Public T_Tab() As TD_Tabulacao
    Public T_tabModoTabular As Short
    'TELA TrPlanoCap
    '--INICIALIZAÇÕES----
    Public T_pcpVersao As Short
    Public T_pcpRevisao As Short
    Public T_pcpDtInicio As Object
    Public T_pcpDtFim As Object
    Public T_pcpOrcamento As Double
    Public T_pcpStatus As Short
    Public T_pcpModoHist As Short
    '--FIM INIC. PLANO DE CAPACITAÇÂO---
    'TELA.TrInscr2 TrIntresse
    Public T_ippCodPessoa As Integer
    Public T_ippModoAbre As Short
    'IMPORTADOS DE OUTROS MODULOS
    Public T_PrivCurric As String = ""
    'TELA TrTrCarDoc
    Public T_tctNroLancamento As Short
    Public T_tctModoAbre As Short

    'OPCOES DE CONFIGURACAO
    Public oOpcMgr As New CROpcMgr80.CRGerenciadorOpcoes
    Public oFator As New CRFatorMgr80.CRGerenciadorFatores

    'LEVANTAMENTO-AVAL.DESEMP
    Public T_aveCodPessoa As Integer
    Public T_aveNroMatric As Integer


#Region "VARIAVEIS STR"
    Public T_dcpCodDiscip As String = ""
    Public T_dcpDenominacao As String = ""
    Public T_itrCodInstrutor As String = ""
    Public T_itrNome As String = ""
    Public T_recCodRecurso As String = ""
    Public T_recDenominacao As String = ""
    Public T_recUsrPriv As String = ""
    Public T_recTipoRecurso As String = ""
    Public T_locCodLocal As String = ""
    Public T_locDenominacao As String = ""
    Public T_crsCodCurso As String = ""
    Public T_crsDenominacao As String = ""
    Public T_tmrDocumento As String = ""
    Public T_tmrResponsavel As String = ""
    Public T_eveCodCurso As String = ""
    Public T_eveNomeCurso As String = ""
    Public T_eveCodEvento As String = ""
    Public T_eveCodEventoSel As String = ""
    Public T_eveTitulo As String = ""
    Public T_eveUsrPriv As String = ""
    Public T_tceTipoLanc As String = ""
    Public T_tceDescr As String = ""
    Public T_parNome As String = ""
    Public T_evpCodEvento As String = ""
    Public T_evpNomeColab As String = ""
    Public T_evpCodCurso As String = ""
    Public T_evpCurso As String = ""
    Public T_evpPeriodo As String = ""
    Public T_evpHorario As String = ""
    Public T_conCodConceito As String = ""
    Public T_conDenominacao As String = ""
    Public T_conIntervalo As String = ""
    Public T_tccCodCargo As String = ""
    Public T_avrCodFicha As String = ""
    Public T_avrDenomFicha As String = ""
    Public T_avrTxtQuestao As String = ""
    Public T_arcCodCurso As String = ""
    Public T_arcCodEvento As String = ""
    Public T_arcCodFicha As String = ""
    Public T_pcpCodPlano As String = ""
    Public T_pcpDenomPlano As String = ""
    Public T_pcpCodHabil As String = ""
    Public T_pcpDenomHabil As String = ""
    Public T_ippCodCurso As String = ""
    Public T_ippCodEvento As String = ""
    Public T_CodGrupoCurso As String = ""
    Public T_DenomGrupoCurso As String = ""
    Public S_edlCodFicha As String = ""
    Public S_edlDenomFicha As String = ""
    Public T_aveNomePessoa As String = ""
    Public T_aveCodEvento As String = ""
    Public T_aveCodCurso As String = ""
#End Region


    Public F_iTipoResumo As Short
    Public F_sTitResumo As String = ""

    'FUNCTION para verificar se o Curso está no Prazo de Validade(Treinamentos + diasValidade)
    Public Function T_fVerifVctoCurso(ByVal pCodPessoa As Integer, _
                                      ByVal pCodCurso As String, _
                                      ByVal pDataVcto As Object) As Boolean

        ' Walks every training record of pCodPessoa and returns True only at the first record
        ' whose course code equals pCodCurso and whose DataTermino falls after pDataVcto. Records
        ' of other courses are skipped, so a person with no matching course, or only expired ones,
        ' gets False. Any error jumps to L0, which releases the search object and returns the
        ' value set so far.
        On Error GoTo L0
        Dim oBusca As New o76CVTreinamentos

        T_fVerifVctoCurso = False
        With oBusca
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .CodPessoa = pCodPessoa
            .TotalSet = True
            .MontaSet()
            ' Retorno 0 means a current record is available. The loop ends on the first nonzero
            ' value, including right after MontaSet when the person has no records.
            Do While .Retorno = 0
                If .CodCurso = pCodCurso Then
                    ' The day count runs from pDataVcto to DataTermino, so it is positive only
                    ' when the course ended later. A course ending three days after pDataVcto
                    ' gives 3 and returns True; one ending on the same day gives 0, and the search
                    ' goes on.
                    If VB6VariantMethods.DateDiff6("d", pDataVcto, .DataTermino, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                        'Está dentro do prazo 
                        T_fVerifVctoCurso = True
                        Exit Do
                    End If
                End If
                .LeProximo()
                ' Lets the form process pending events on each record, so the interface stays
                ' responsive while long histories are scanned; screen code can run in the middle
                ' of this loop.
                VB6Methods.DoEvents6()
            Loop
        End With
L0:
        ' Reached both on a normal end and through On Error, so the search object is released on
        ' every exit.
        oBusca = Nothing
    End Function
    Public Function T_fVerifVctoGrupoCurso(ByVal pCodPessoa As Integer, _
                                           ByVal pCodGrupoCurso As String, _
                                           ByVal pDataVcto As Object) As Boolean
        ' Runs the same scan as T_fVerifVctoCurso, but here a record qualifies when
        ' CR_f77VerifGrupoCursos, given P_EmpCurso, the record's course and pCodGrupoCurso,
        ' reports that the course belongs to the group. Any course of the group ending after
        ' pDataVcto makes the result True.
        On Error GoTo L0
        Dim oBusca As New o76CVTreinamentos

        T_fVerifVctoGrupoCurso = False
        With oBusca
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .CodPessoa = pCodPessoa
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                If CR77Lib.oModObj.CR_f77VerifGrupoCursos(P_EmpCurso, .CodCurso, pCodGrupoCurso) Then
                    ' A group course that ended on or before pDataVcto does not stop the scan; a
                    ' later record of another course in the group can still return True.
                    If VB6VariantMethods.DateDiff6("d", pDataVcto, .DataTermino, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                        'Está dentro do prazo 
                        T_fVerifVctoGrupoCurso = True
                        Exit Do
                    End If
                End If
                .LeProximo()
                VB6Methods.DoEvents6()
            Loop
        End With
L0:
        oBusca = Nothing

    End Function

    Public Sub T_sCarregaOpcoes()

        ' With Resume Next, each failing statement is skipped and the next one runs. One
        ' unreadable option therefore leaves its T_Opcoes field at the previous value without
        ' stopping the rest.
        On Error Resume Next
        Dim S As String

        ' S starts empty so that, if reading option 1 fails, the comparison below sees "" rather
        ' than a stale value.
        S = ""
        With oOpcMgr
            ' CShort raises on non-numeric text; the error is skipped and SitDefaultEvento keeps
            ' its prior value.
            T_Opcoes.SitDefaultEvento = CShort(.CR_GetValorOpcao(0))
            T_Opcoes.CursoPorDisciplina = True
            S = .CR_GetValorOpcao(1)
            ' Only the exact text "0" gives True; "1", "" or any other text gives False. Both
            ' branches assign, so the True set just before is always replaced.
            If S = "0" Then
                T_Opcoes.CursoPorDisciplina = True
            Else
                T_Opcoes.CursoPorDisciplina = False
            End If
            ' S goes in holding option 1's text and is read afterwards as this option's value, so
            ' the comparison must come after the call.
            CR77Lib.oFAD.CR_fGetOpcaoModulo(8, 2, S)
            If S = "0" Then
                ' For example, "0" gives 30 days and "45" gives 45. An empty or non-numeric text
                ' is not "0", and Val turns it into 0, so the field becomes 0 rather than 30.
                T_Opcoes.DiasVctoCurso = 30
            Else
                T_Opcoes.DiasVctoCurso = CShort(Val(S))
            End If

            CR77Lib.oFAD.CR_fGetOpcaoModulo(8, 3, S)
            If S = "0" Then
                ' Here "0", and any text that Val reads as 0, both end at 0; "2" gives 2. A value
                ' above 32767 overflows CShort, and Resume Next then leaves the field unchanged.
                T_Opcoes.PermInscrEvtAndam = 0
            Else
                T_Opcoes.PermInscrEvtAndam = CShort(Val(S))
            End If
        End With

    End Sub

    Public Sub T_sBuscaHabilDoCurso(ByVal pCodCurso As String, _
                                    ByRef pList As VB6ListBox)

        ' Appends one entry to pList for each skill linked to pCodCurso in company P_EmpCurso,
        ' reading through oCursoHabilidad until Retorno turns nonzero. The list is not cleared
        ' first, so calling twice repeats each skill. On an error, the entries already added stay
        ' in the list.
        On Error GoTo L1
        Dim oRsHab As New oCursoHabilidad

        With oRsHab
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = pCodCurso
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' Each entry is the code, a hyphen, then the denomination: code H1 with
                ' denomination Lideranca becomes "H1-Lideranca".
                pList.AddItem(.CodHabilidade & "-" & .Denominacao, -1)
                .LeProximo()
            Loop
        End With
L0:
        oRsHab = Nothing
        Exit Sub
L1:
        ' The error is reported once through CR_TrataErros. Resume L0 then clears the error state
        ' and releases the object before leaving.
        CR77Lib.oErr.CR_TrataErros(ERR.Number, ErrorToString(), 0, "Busca H/C do Curso")
        Resume L0
    End Sub

    Public Function T_fBuscaDataFecham() As Object

        ' Returns the DataAlteracao of the history record keyed by company P_EmpCurso and by the
        ' plan code, version and revision held in T_PlnCap. The result is an Object: a date value
        ' when a record is found, or the empty string when none is found or any error occurs.
        ' Callers therefore test for "" before using it as a date.
        On Error GoTo L1
        Dim rsDtFecham As oPlnCapacHistorico

        T_fBuscaDataFecham = ""
        rsDtFecham = New oPlnCapacHistorico
        With rsDtFecham
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_PlnCap.CodPlano
            .Versao = T_PlnCap.VERSAO
            .Revisao = T_PlnCap.Revisão
            .TotalSet = True
            .MontaSet()
            ' A nonzero Retorno means there is no history record; leaving here keeps the ""
            ' result.
            If .Retorno <> 0 Then Exit Function
            T_fBuscaDataFecham = .DataAlteracao
        End With
L0:
        rsDtFecham = Nothing
        Exit Function
L1:
        ' Errors are not reported; Resume L0 clears them, and the caller only sees the "" result.
        Resume L0
    End Function


    'FUNCTION BUSCA DADOS DO EVENTO SELECIONADO
    Public Function T_fBuscaDadosEvento(ByVal pCurso As String, ByVal pEvento As String) As String

        ' Fills T_RegCurso for one course and event and returns "" when everything was found.
        ' Otherwise it returns "Evento não Localizado!", "Evento não possui datas!" or "Erro", so
        ' callers treat any non-empty result as a failure message. Three queries run in order: the
        ' event and course data, then optionally the summed discipline hours, then the first and
        ' last event dates. Each query reuses rs, which is closed before the next one.
        On Error GoTo L2
        Dim S As String
        Dim rs As ADODB.Recordset

        S = "SELECT eveCidade,eveEstado,evePais,crsTituloCurso,crsArea,crsCargaHoraria "
        T_fBuscaDadosEvento = ""
        With T_RegCurso
            ' Set before the lookup, so Entidade holds this value even when the event is not
            ' found.
            .Entidade = "Centro de Treinamento"
        End With
        S = S & " FROM TRN_EVENTO, TRN_CURSO"
        ' Doubling each single quote keeps a code inside the SQL literal: a code O'X is sent as
        ' 'O''X'. Every query in this module quotes text values the same way.
        S = S & " WHERE eveCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
        S = S & " AND eveCodEmpresa=crsCodEmpresa"
        S = S & " AND eveCodCurso=crsCodCurso"
        S = S & " AND eveCodCurso='" & Replace(pCurso, "'", "''") & "'"
        S = S & " AND eveCodEvento='" & Replace(pEvento, "'", "''") & "'"
        ' Only the first returned row is read; the company, course and event codes together are
        ' expected to select a single event.
        rs = HSIS.BDConexao.Execute(S, , 0)
        If Not rs.EOF Then
            With T_RegCurso
                .CodCurso = pCurso
                .CodEvento = pEvento
                .Denom = rs.Fields("crsTituloCurso").Value
                .Cidade = "" & rs.Fields("eveCidade").Value
                .Estado = "" & rs.Fields("eveEstado").Value
                .Pais = "" & rs.Fields("evePais").Value
                .CodArea = "" & rs.Fields("crsArea").Value
                ' This is the course's own hour total; it is replaced below when courses are
                ' counted by discipline.
                .CargaHoraria = CR77Lib.oLib.CR_fFormataValor(rs.Fields("crsCargaHoraria").Value)
            End With
        Else
            ' GoTo L1 skips the default country, the hour sum and the dates, so the other
            ' T_RegCurso fields keep values from an earlier call.
            T_fBuscaDadosEvento = "Evento não Localizado!"
            GoTo L1
        End If

        ' An event stored without a country is treated as being in Brasil.
        If T_RegCurso.Pais = "" Then
            T_RegCurso.Pais = "Brasil"
        End If

        'CASO O CURSO SEJA POR DISCIPLINA
        If T_Opcoes.CursoPorDisciplina = True Then
            ' When T_Opcoes.CursoPorDisciplina is True, the hours become the sum over the course's
            ' disciplines: disciplines of 8 and 12 hours give 20. A course without disciplines
            ' makes SUM return NULL in its single row, which is stored as 0.
            S = "SELECT Sum(dcpCargaHoraria) as S "
            S = S & " FROM TRN_CURSO_DISCIP, TRN_DISCIPLINA"
            S = S & " WHERE tcdCodEmpresa=dcpCodEmpresa"
            S = S & " AND tcdCodDisciplina=dcpCodDisciplina"
            S = S & " AND tcdCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
            S = S & " AND tcdCodCurso='" & Replace(pCurso, "'", "''") & "'"
            ' The previous recordset is closed before rs points to the new one; the same is done
            ' before the date query.
            rs.Close()
            rs = Nothing
            rs = HSIS.BDConexao.Execute(S, , 0)
            If rs.EOF Then
                T_RegCurso.CargaHoraria = 0
            Else
                If IsDBNull(rs.Fields("S").Value) Then
                    T_RegCurso.CargaHoraria = 0
                Else
                    T_RegCurso.CargaHoraria = CR77Lib.oLib.CR_fFormataValor(rs.Fields("S").Value)
                End If
            End If
        End If

        'BUSCA DATAS DO EVENTO
        S = "SELECT min(edtData) as MI, max(edtData) as MT "
        ' MIN and MAX over the event's date rows give its first and last day. An aggregate without
        ' GROUP BY returns one row even when the event has no dates, with both columns NULL, so
        ' the EOF test passes and the nulls are stored.
        S = S & " FROM TRN_EVENTO_DATA"
        S = S & " WHERE edtCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
        S = S & " AND edtCodCurso='" & Replace(pCurso, "'", "''") & "'"
        S = S & " AND edtCodEvento='" & Replace(pEvento, "'", "''") & "'"
        rs.Close()
        rs = Nothing
        rs = HSIS.BDConexao.Execute(S, , 0)
        If Not rs.EOF Then
            T_RegCurso.dtInicio = rs.Fields("MI").Value
            T_RegCurso.dtFim = rs.Fields("MT").Value
        End If

        ' The nulls stored above are detected here. The result becomes the message, while
        ' T_RegCurso keeps the DBNull dates.
        If IsDBNull(T_RegCurso.dtInicio) OrElse IsDBNull(T_RegCurso.dtFim) Then
            T_fBuscaDadosEvento = "Evento não possui datas!"
        End If

L1:
        ' Runs after success, after the not-found jump and after the error handler, so the
        ' recordset is closed on every path that opened it.
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing

        Exit Function
L2:
        CR77Lib.oErr.CR_TrataErros(ERR.Number, ErrorToString(), 0, "Busca Dados do Evento")
        ' Returning "Erro" lets the caller tell a failure apart from a missing event or missing
        ' dates.
        T_fBuscaDadosEvento = "Erro"
        Resume L1
    End Function
    ''------------------------------------------------------------------
    'FUNCTION REGISTRA O CURSO CONCLUÍDO NA TABELA DE CURRICULUM (CRL) 
    'EM CASO DE ALTERAÇÕES NO CADASTRO DO EVENTO, DEVE-SE INSERIR TBM
    'ALTERAÇÕES NA TABELA DO CRL
    'TABELAS DO CRL:
    '             1)TREINAMENTO (UTILIZADA PARA O CURRÍCULO)
    '             2)DESENVOLVIMENTO
    ''------------------------------------------------------------------

    Public Function T_f76RegCursoCurriculo(ByVal pCdPessoa As Integer,
                                           ByVal pEvento As String,
                                           ByVal pCdCurso As String,
                                           ByVal pSit As Short,
                                           ByVal pConceito As String) As Boolean

        ' Writes the outcome of one course event for one person into CRL_TREINAMENTO. It looks for
        ' the row keyed by person, company P_EmpCurso, event and course, inserts one when none
        ' exists, and otherwise updates it. Returns True only after the write has run; any error
        ' is shown through CR_ExibeErros and leaves False.
        On Error GoTo L1
        Dim S As String
        Dim rs As ADODB.Recordset

        ' The SELECT only tests whether the row exists; no column of it is read.
        S = "SELECT * "
        T_f76RegCursoCurriculo = False
        S = S & " FROM CRL_TREINAMENTO"
        S = S & " WHERE CodPessoa=" & CStr(pCdPessoa)
        S = S & " AND CodEmpresa ='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
        S = S & " AND CodEvento='" & Replace(pEvento, "'", "''") & "'"
        S = S & " AND CodCurso='" & Replace(pCdCurso, "'", "''") & "'"
        rs = CR77LibLogin.HSIS.BDConexao.Execute(S, , 0)
        If rs.EOF Then
            ' The INSERT gives no column list, so the values go in the table's column order:
            ' person, company, event, course, pSit, pConceito, and a fixed 0 last. For example,
            ' person 15 with situation 2 and concept A gives VALUES
            ' (15,'company','event','course',2,'A',0).
            S = "INSERT INTO CRL_TREINAMENTO VALUES ("
            S = S & CStr(pCdPessoa) & ","
            S = S & "'" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "',"
            S = S & "'" & Replace(pEvento, "'", "''") & "',"
            S = S & "'" & Replace(pCdCurso, "'", "''") & "',"
            S = S & CStr(pSit) & ","
            S = S & "'" & Replace(pConceito, "'", "''") & "',0)"
        Else
            ' Only Situacao and Conceito change; the last column, written as 0 on insert, keeps
            ' whatever it holds.
            S = "UPDATE CRL_TREINAMENTO"
            S = S & " SET Situacao=" & CStr(pSit)
            S = S & ",Conceito='" & Replace(pConceito, "'", "''") & "'"
            S = S & " WHERE CodPessoa=" & CStr(pCdPessoa)
            S = S & " AND CodEmpresa ='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
            S = S & " AND CodEvento='" & Replace(pEvento, "'", "''") & "'"
            S = S & " AND CodCurso='" & Replace(pCdCurso, "'", "''") & "'"
        End If
        ' The same connection runs either the INSERT or the UPDATE; reaching the next statement
        ' means the write succeeded.
        CR77LibLogin.HSIS.BDConexao.Execute(S)
        T_f76RegCursoCurriculo = True
L0:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
L1:
        ' Resume L0 closes the recordset after the message, and the result stays False.
        CR77Lib.oErr.CR_ExibeErros(ERR.Number, ERR.Description, 16, "Registra Curso no Currículo", 0)
        Resume L0
    End Function

    'FUNCTION PARA EFETUAR A MOVIMENTAÇÃO DO RECURSO
    Public Function T_fMovimRecurso(ByVal pCodrec As String, _
                                    ByVal pData As Object, _
                                    ByVal pTipo As Short, _
                                    ByVal pQtd As Double, _
                                    ByVal pValor As Double) As Short

        ' Adjusts the stock of resource pCodrec in company P_EmpCurso and returns -1 once the
        ' UPDATE has run. pTipo 0 is an entry and any other value is an exit. The result is 0 when
        ' the resource is not found, because it is never assigned on that path, and 0 after any
        ' error, which CR_TrataErros reports.
        Dim S As String = ""
        Dim rs As ADODB.Recordset
        Dim iExtrato As Double

        On Error GoTo L1

        S = "SELECT recQtdExistente,recValorUnitario "
        S = S & " FROM TRN_RECURSO"
        S = S & " WHERE recCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
        S = S & " AND recCodRecurso='" & Replace(pCodrec, "'", "''") & "'"
        rs = HSIS.BDConexao.Execute(S, , 0)
        If Not rs.EOF Then
            ' The stored quantity passes through CR_fFormataValor into a Double; the new quantity
            ' passes back through CR_DesformatVlr before it enters the SQL text.
            iExtrato = CR77Lib.oLib.CR_fFormataValor(rs.Fields("recQtdExistente").Value)
            'ATUALIZA NAS TABELAS DE SAIDAS E DE ENTRADAS 
            S = "UPDATE TRN_RECURSO"
            S = S & " SET "
            If pTipo = 0 Then 'ENTRADA DE MATERIAL NO ESTOQUE
                ' Entry example: 10 in stock plus pQtd 5 writes 15.
                S = S & " recQtdExistente = " & CR77Lib.oLib.CR_DesformatVlr(CStr(iExtrato + pQtd))
                ' The unit value is replaced only by a positive pValor; zero or a negative value
                ' keeps the stored price.
                If pValor > 0.0 Then
                    S = S & " , recValorUnitario = " & CR77Lib.oLib.CR_DesformatVlr(CStr(pValor))
                End If
            Else
                ' Exit example: 10 in stock minus pQtd 4 writes 6. Minus 15 gives -5, which is
                ' raised to 0, so stock never goes negative; pValor plays no part in exits.
                iExtrato = iExtrato - pQtd
                If iExtrato < 0 Then
                    iExtrato = 0
                End If
                S = S & " recQtdExistente = " & CR77Lib.oLib.CR_DesformatVlr(CStr(iExtrato))
            End If
            S = S & " WHERE recCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
            S = S & " AND recCodRecurso='" & Replace(pCodrec, "'", "''") & "'"
            HSIS.BDConexao.Execute(S)
            ' -1 is the Short value of True in VB, so callers can test the result as a Boolean.
            T_fMovimRecurso = -1
        End If

L0:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
L1:
        CR77Lib.oErr.CR_TrataErros(ERR.Number, ErrorToString(), 0, "Estoque de Recurso")
        ' Also reached when the SELECT or UPDATE fails, so a failed movement always reports 0.
        T_fMovimRecurso = 0
        Resume L0
    End Function

    'FUNCTION RETORNA CONTA DE DESPESAS DO TRN
    Public Function T_fBuscaContaTrein(ByVal pCodConta As Short) As String

        ' Returns the Descricao of the account whose NroLancamento is pCodConta. It returns ""
        ' when Retorno is nonzero or when an error jumps to L0, and L0 releases the object on
        ' every path.
        On Error GoTo L0
        Dim oCta As New oContaTreinam

        T_fBuscaContaTrein = ""
        With oCta
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
            .NroLancamento = pCodConta
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                T_fBuscaContaTrein = .Descricao
            End If
        End With

L0:
        oCta = Nothing

    End Function

    'TROCA DE ITEMID
    '1=TR2-
    'CadCursos=1
    'codDiscip=2
    'codInstru=3
    'CadHabilid=38
    'CadConceito=4
    'CadRecurso=5
    'CadLocais=6
    'CadFatGraus=7
    'CadContas=8
    '2=TR3-TREINAMENTO
    'EditTreinam=1
    'UptPlanoCap=11
    'EditAgenda=2
    'ConsISCricao=3
    'HistTreinam=4
    'CriaSElecao=6
    'TrCargoCurso=8
    '3-IMPORTA
    '4-VISUALIZAÇÂO DO TREINAMENTO
    '5=TR8-AVALIACOES
    '6=TR4-BIBLIOTECA-EDITOR
    '7=TR5-RELATÓRIOS
    'RelTrnOnline=0
    'RelTrnResumo=1
    'AppEstimRH=2
    'FormularAVal=3
    'RelExtratoPart=4
    'Função que retorna TRUE se o Privilégio é diferente
    'de N.A. AND NECESSÁRIOS PARA ATIVAR OS MÓDULOS DA DTB

    Public Function T_fVerificaAcesso() As Boolean

        ' HashAci carries a group result between iterations of the second pass. A group head such
        ' as CADASTRO, TREINAM, IMPTREIN, AVAL, BIBLIO, OPCOES or RELAT sets it to 1 when denied
        ' and 0 when allowed. The items after that head in T_Rec order skip their own checks while
        ' it is 1.
        Dim HashAci As Short
        ' HashTr8 does the same one level down: AVREACAO and AVEFICTRN set it, and the question
        ' and tabulation items after each of them read it. Both flags start at 0.
        Dim HashTr8 As Short
        ' Any error goes to L187, which shows the error, returns False and still erases T_Rec.
        On Error GoTo L187
        Dim i As Short
        Dim oSegMgr As New CRSegMgr80.RecursoSistema

        'Verifica se Privilegio de trein. está acessível
        T_fVerificaAcesso = True

        'SE USUÁRIO MASTER
        If CR77LibLogin.HSIS.UsrNivel = 0 Then
            ' A user level of 0 skips all checks: the result stays True, no menu or button is
            ' disabled, and T_Priv is not touched.
            GoTo L186
        End If
        'inicializa array
        ReDim T_Rec(44)
        ' ReDim with bound 44 creates 45 slots, of which 0 to 43 are used. Each slot starts with
        ' the user's level privilege, which stays in force for any item the security manager
        ' returns no individual entry for.
        For i = 0 To 43
            T_Rec(i).Privilegio = CR77LibLogin.HSIS.UsrPrivilegioNivel
            VB6Methods.DoEvents6()
        Next i

        VB6Methods.DoEvents6()
        ' Slot order drives the second pass. Each group head comes before its members, for example
        ' CADASTRO at 0 before CURSO to CONTAS at 1 to 8, so the head sets HashAci before its
        ' members read it. New items must keep this order.
        T_Rec(0).CodRecurso = "CADASTRO"
        T_Rec(1).CodRecurso = "CURSO"
        T_Rec(2).CodRecurso = "DISCIP"
        T_Rec(3).CodRecurso = "INSTRUT"
        T_Rec(4).CodRecurso = "CONCEITO"
        T_Rec(5).CodRecurso = "RECURSO"
        T_Rec(6).CodRecurso = "LOCAL"
        T_Rec(7).CodRecurso = "FATGRAUS"
        T_Rec(8).CodRecurso = "CONTAS"
        T_Rec(9).CodRecurso = "TREINAM"
        T_Rec(10).CodRecurso = "PLANOCAP"
        T_Rec(11).CodRecurso = "AGENDA"
        T_Rec(12).CodRecurso = "PARTICIP"
        T_Rec(13).CodRecurso = "HISTTREIN"
        T_Rec(14).CodRecurso = "SELECAO"
        T_Rec(15).CodRecurso = "TRNCARGO"
        T_Rec(16).CodRecurso = "IMPTREIN"
        T_Rec(17).CodRecurso = "IMPPROC"
        T_Rec(18).CodRecurso = "VISTREIN"
        T_Rec(19).CodRecurso = "AVAL"
        T_Rec(20).CodRecurso = "AVDSEMP"
        T_Rec(21).CodRecurso = "AVREACAO"
        T_Rec(22).CodRecurso = "QUESTAO"
        T_Rec(23).CodRecurso = "TABINDIV"
        T_Rec(24).CodRecurso = "TABRES"
        T_Rec(25).CodRecurso = "BIBLIO"
        T_Rec(26).CodRecurso = "ACERVO"
        T_Rec(27).CodRecurso = "EDITOR"
        T_Rec(28).CodRecurso = "OPCOES"
        T_Rec(29).CodRecurso = "RELAT"
        T_Rec(30).CodRecurso = "RELTRCPL"
        T_Rec(31).CodRecurso = "RELTRRES"
        T_Rec(32).CodRecurso = "RELAPPROF"
        T_Rec(33).CodRecurso = "RELFORM"
        T_Rec(34).CodRecurso = "TREXTRAPL"
        T_Rec(35).CodRecurso = "RECDESPTR"
        T_Rec(36).CodRecurso = "RELCOLTRN"
        T_Rec(37).CodRecurso = "RELESP"
        T_Rec(38).CodRecurso = "HABILID"
        T_Rec(39).CodRecurso = "AVEFICTRN"
        T_Rec(40).CodRecurso = "QUESTAOEFI"
        T_Rec(41).CodRecurso = "IMPFICHEFI"
        T_Rec(42).CodRecurso = "TABINDIVEF"
        T_Rec(43).CodRecurso = "TABRESEFIC"
        With oSegMgr
            'Lê privilégio Individual de cada Módulo
            'Modulo Treinamento
            .NroModulo = CR77LibLogin.HSIS.NroModulo

            .CodUsuario = CR77LibLogin.HSIS.UsrNome
            'MODIFICAÇÂO-28/04/1999
            'FEITO PARA ROTINAS DE MENU QUE TERÃO TOOLBAR JUNTO
            .BuscaRecurso(crEnumModoBusca.crbkTpItem) 'crBuscaTpItem=6
            'IDENTIFÍCAÇÂO DE ACESSO AO SISTEMA
            If .Retorno = 2 Then
                T_fVerificaAcesso = False
                GoTo L186
            Else
                ' Jumping to L90 means the first item is processed only if Retorno is 0; any other
                ' value leaves every slot at the level privilege.
                GoTo L90
            End If
L0:
            ' The individual privilege overwrites the slot whose code equals ItemID; an ItemID
            ' with no case here is ignored. L0 and L90 together form the read loop: process the
            ' item, call BuscaProximo, test Retorno, and repeat.
            Select Case .ItemID
                Case "CADASTRO"
                    T_Rec(0).Privilegio = .PrivilegioIndividual

                Case "CURSO"
                    T_Rec(1).Privilegio = .PrivilegioIndividual

                Case "DISCIP"
                    T_Rec(2).Privilegio = .PrivilegioIndividual

                Case "INSTRUT"
                    T_Rec(3).Privilegio = .PrivilegioIndividual

                Case "CONCEITO"
                    T_Rec(4).Privilegio = .PrivilegioIndividual

                Case "RECURSO"
                    T_Rec(5).Privilegio = .PrivilegioIndividual

                Case "LOCAL"
                    T_Rec(6).Privilegio = .PrivilegioIndividual

                Case "FATGRAUS"
                    T_Rec(7).Privilegio = .PrivilegioIndividual

                Case "CONTAS"
                    T_Rec(8).Privilegio = .PrivilegioIndividual

                Case "HABILID"
                    T_Rec(38).Privilegio = .PrivilegioIndividual

                Case "TREINAM"
                    T_Rec(9).Privilegio = .PrivilegioIndividual

                Case "PLANOCAP"
                    T_Rec(10).Privilegio = .PrivilegioIndividual

                Case "AGENDA"
                    T_Rec(11).Privilegio = .PrivilegioIndividual

                Case "PARTICIP"
                    T_Rec(12).Privilegio = .PrivilegioIndividual

                Case "HISTTREIN"
                    T_Rec(13).Privilegio = .PrivilegioIndividual

                Case "SELECAO"
                    T_Rec(14).Privilegio = .PrivilegioIndividual

                Case "TRNCARGO"
                    T_Rec(15).Privilegio = .PrivilegioIndividual

                Case "IMPTREIN"
                    T_Rec(16).Privilegio = .PrivilegioIndividual

                Case "IMPPROC"
                    T_Rec(17).Privilegio = .PrivilegioIndividual

                Case "VISTREIN"
                    T_Rec(18).Privilegio = .PrivilegioIndividual

                Case "AVAL"
                    T_Rec(19).Privilegio = .PrivilegioIndividual

                Case "AVDSEMP"
                    T_Rec(20).Privilegio = .PrivilegioIndividual

                Case "AVREACAO"
                    T_Rec(21).Privilegio = .PrivilegioIndividual

                Case "QUESTAO"
                    T_Rec(22).Privilegio = .PrivilegioIndividual

                Case "TABINDIV"
                    T_Rec(23).Privilegio = .PrivilegioIndividual

                Case "TABRES"
                    T_Rec(24).Privilegio = .PrivilegioIndividual

                Case "AVEFICTRN"
                    T_Rec(39).Privilegio = .PrivilegioIndividual

                Case "QUESTAOEFI"
                    T_Rec(40).Privilegio = .PrivilegioIndividual

                Case "IMPFICHEFI"
                    T_Rec(41).Privilegio = .PrivilegioIndividual

                Case "TABINDIVEF"
                    T_Rec(42).Privilegio = .PrivilegioIndividual

                Case "TABRESEFIC"
                    T_Rec(43).Privilegio = .PrivilegioIndividual

                Case "BIBLIO"
                    T_Rec(25).Privilegio = .PrivilegioIndividual

                Case "ACERVO"
                    T_Rec(26).Privilegio = .PrivilegioIndividual

                Case "EDITOR"
                    T_Rec(27).Privilegio = .PrivilegioIndividual

                Case "OPCOES"
                    T_Rec(28).Privilegio = .PrivilegioIndividual

                Case "RELAT"
                    T_Rec(29).Privilegio = .PrivilegioIndividual

                Case "RELTRCPL"
                    T_Rec(30).Privilegio = .PrivilegioIndividual

                Case "RELTRRES"
                    T_Rec(31).Privilegio = .PrivilegioIndividual

                Case "RELAPPROF"
                    T_Rec(32).Privilegio = .PrivilegioIndividual

                Case "RELFORM"
                    T_Rec(33).Privilegio = .PrivilegioIndividual

                Case "TREXTRAPL"
                    T_Rec(34).Privilegio = .PrivilegioIndividual

                Case "RECDESPTR"
                    T_Rec(35).Privilegio = .PrivilegioIndividual

                Case "RELCOLTRN"
                    T_Rec(36).Privilegio = .PrivilegioIndividual

                Case "RELESP"
                    T_Rec(37).Privilegio = .PrivilegioIndividual

            End Select
            .BuscaProximo(crEnumModoBusca.crbkTpItem) 'crBuscaTpItem
            ' Lets the interface process events between items.
            VB6Methods.DoEvents6()
L90:
            If .Retorno = 0 Then
                GoTo L0
            End If
        End With
        'TREINAMENTO
        For i = 0 To 43
            ' Second pass over slots 0 to 43 in index order. CR_f76ChecaUsrPriv is asked whether
            ' each privilege reaches crPrivVisuImple, or crPrivTdDireitos for reports and some
            ' imports. A False answer disables the matching menu entry or toolbar button; checked
            ' privileges are copied into T_Priv for the screens.
            Select Case T_Rec(i).CodRecurso
                Case "CADASTRO"
                    'CHECA PRIVILÉGIO FINAL É COMPLETO ACESSO/IMPLEMENT
                    If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                        ' A denial here disables the whole Cadastros menu plus the CURSOS and
                        ' INSTRUT buttons. HashAci 1 then makes CURSO through CONTAS skip their
                        ' checks, leaving their T_Priv fields unchanged.
                        FMDI.mnuCadastros.Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("CURSOS").Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("INSTRUT").Enabled = False
                        HashAci = 1
                    Else
                        HashAci = 0
                    End If

                Case "CURSO"
                    'PRIVILEGIO CADASTRO DE CURSOS
                    If HashAci = 0 Then
                        ' Example: with CADASTRO allowed but CURSO denied, only the course menu
                        ' item and the CURSOS button are disabled, and the denied privilege is
                        ' still stored in T_Priv.CadCurso.
                        T_Priv.CadCurso = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.CadCurso, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuCadOpc(ConstOpTrnCadastro.CadCurso).Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("CURSOS").Enabled = False
                        End If
                    Else
                        ' When the group is denied, the button is switched off again, which keeps
                        ' it off whatever the member's own privilege is.
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("CURSOS").Enabled = False

                    End If


                Case "DISCIP"
                    If HashAci = 0 Then
                        T_Priv.CadDiscip = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.CadDiscip, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuCadOpc(ConstOpTrnCadastro.CadDiscip).Enabled = False
                        End If
                    End If

                Case "INSTRUT"
                    'PRIVILEGIO CADASTRO DE INSTRUTORES
                    If HashAci = 0 Then
                        T_Priv.CadInstrut = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.CadInstrut, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuCadOpc(ConstOpTrnCadastro.CadInstrut).Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("INSTRUT").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("INSTRUT").Enabled = False
                    End If

                Case "CONCEITO"
                    'PRIVILEGIO CADASTRO DE CONCEITOS
                    If HashAci = 0 Then
                        T_Priv.CadConceito = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.CadConceito, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            ' This entry is reached through Controls6 by name and index rather
                            ' than through a typed FMDI member.
                            CType(FMDI, VB6Form).Controls6("mnuCadOpc", ConstOpTrnCadastro.CadConcTRN).Enabled = False
                        End If
                    End If

                Case "RECURSO"
                    'PRIVILEGIO CADASTRO DE RECURSOS
                    If HashAci = 0 Then
                        T_Priv.CadRecurso = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.CadRecurso, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuCadOpc(ConstOpTrnCadastro.CadRecurTRN).Enabled = False
                        End If
                    End If

                Case "LOCAL"
                    'PRIVILEGIO CADASTRO DE LOCAIS
                    If HashAci = 0 Then
                        T_Priv.CadLocais = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.CadLocais, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuCadOpc(ConstOpTrnCadastro.CadLocTRN).Enabled = False
                        End If
                    End If

                Case "FATGRAUS"
                    'PRIVILEGIO CADASTRO DE FATORES GRAUS
                    If HashAci = 0 Then
                        ' The privilege for factors and grades goes into P_PrivFatGraus, not into
                        ' T_Priv.
                        P_PrivFatGraus = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_PrivFatGraus, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuCadOpc(ConstOpTrnCadastro.CadFatGrausTRN).Enabled = False
                        End If
                    End If

                Case "CONTAS"
                    'PRIVILEGIO CADASTRO DE CONTAS
                    If HashAci = 0 Then
                        T_Priv.CadContas = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.CadContas, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuCadOpc(ConstOpTrnCadastro.CadContas).Enabled = False
                        End If
                    End If

                Case "HABILID"
                    'PRIVILEGIO CADASTRO DE HABILIDADES
                    T_Priv.CadHabilidade = T_Rec(i).Privilegio
                    If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.CadHabilidade, crEnumPrivilegios.crPrivVisuImple, 1) Then
                        FMDI.mnuCadOpc(ConstOpTrnCadastro.CadHabTRN).Enabled = False
                    End If

                Case "FORNEC"
                    'PRIVILEGIO CADASTRO DE FORNECEDORES - 14/07/2001
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuCadOpc(ConstOpTrnCadastro.CadFornec).Enabled = False
                        End If
                    End If

                Case "TREINAM"
                    ' Each group head writes HashAci in both branches, so a denial in one group
                    ' never carries into the next group.
                    If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                        FMDI.mnuTreinam.Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("PLANOCAP").Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("AGENDA").Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("PARTICIP").Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("HISTORICO").Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("IMPORTA").Enabled = False
                        HashAci = 1
                    Else
                        HashAci = 0
                    End If
                Case "PLANOCAP"
                    If HashAci = 0 Then
                        T_Priv.TrPlanoCap = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.TrPlanoCap, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuTrnOpc(ConstOpTrnTreinam.PlanoCap).Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("PLANOCAP").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("PLANOCAP").Enabled = False
                    End If
                Case "AGENDA"
                    'PRIVILEGIO TREINAMENTO-AGENDA
                    If HashAci = 0 Then
                        T_Priv.TrAgenda = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.TrAgenda, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuTrnOpc(ConstOpTrnTreinam.Agenda).Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("AGENDA").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("AGENDA").Enabled = False
                    End If

                Case "PARTICIP"
                    'PRIVILEGIO TREINAMENTO-PARTICIPANTES
                    If HashAci = 0 Then
                        T_Priv.TrPartic = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.TrPartic, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuTrnOpc(ConstOpTrnTreinam.Partic).Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("PARTICIP").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("PARTICIP").Enabled = False
                    End If

                Case "HISTTREIN"
                    'PRIVILEGIO TREINAMENTO-HISTÓRICO
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuTrnOpc(ConstOpTrnTreinam.Hist).Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("HISTORICO").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("HISTORICO").Enabled = False
                    End If

                Case "SELECAO"
                    'PRIVILEGIO TREINAMENTO-GERA SELECAO
                    If HashAci = 0 Then
                        T_Priv.TrSelec = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.TrSelec, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuTrnOpc(ConstOpTrnTreinam.GeraSelecao).Enabled = False
                        End If
                    End If

                Case "TRNCARGO"
                    'PRIVILEGIO CONSISTENCIA
                    If HashAci = 0 Then
                        T_Priv.TrPorCargo = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.TrPorCargo, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuTrnOpc(ConstOpTrnTreinam.TrnPorCargo).Enabled = False
                        End If
                    End If
                Case "IMPTREIN"
                    'PRIVILEGIO IMPORTA
                    If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                        FMDI.mnuTrnOpc(ConstOpTrnTreinam.TrnOnLine).Enabled = False
                        HashAci = 1
                    Else
                        HashAci = 0
                    End If

                Case "IMPPROC"
                    'PRIVILEGIO IMPORTA-PROC.TRN
                    If HashAci = 0 Then
                        T_Priv.TrImpProc = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.TrImpProc, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuTrnOpcImp(ImportaOpc.ImpProcOn).Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("IMPORTA").Enabled = False
                        End If
                    Else
                        ' With the group denied, the IMPORTA button goes off regardless of
                        ' IMPPROC's privilege.
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("IMPORTA").Enabled = False
                    End If

                Case "VISTREIN"
                    'PRIVILEGIO VISUALIZA
                    If HashAci = 0 Then
                        T_Priv.TrVisTrein = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.TrVisTrein, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuTrnOpcImp(ImportaOpc.VisualizaRem).Enabled = False
                        End If
                    End If

                Case "AVAL"
                    'PRIVILEGIO DA AVALIAÇÃO
                    If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                        ' A denial here disables the evaluation menu and the QUESTAO and FICHAAVAL
                        ' buttons, and the evaluation items after it skip their checks.
                        FMDI.mnuAvalia.Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("QUESTAO").Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("FICHAAVAL").Enabled = False
                        HashAci = 1
                    Else
                        HashAci = 0
                    End If

                Case "AVDSEMP"
                    If HashAci = 0 Then
                        'PRIVILEGIO DA AVALIAÇÃO DO DESEMPENHO
                        T_Priv.AvalDesemp = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.AvalDesemp, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            CType(FMDI, VB6Form).Controls6("mnuAvlOpc", ConstOpTrnAvaliacao.AvaliaDesemp).Enabled = False
                        End If
                    End If

                Case "AVREACAO"
                    'PRIVILEGIO AVALIAÇÂO DE REAÇÂO
                    If HashAci = 0 Then
                        ' HashTr8 is written only when the evaluation group passed. A denial here
                        ' disables the reaction entry and makes QUESTAO, TABINDIV and TABRES skip
                        ' their checks.
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            CType(FMDI, VB6Form).Controls6("mnuAvlOpc", ConstOpTrnAvaliacao.AvaliaReac).Enabled = False
                            HashTr8 = 1
                        Else
                            HashTr8 = 0
                        End If
                    End If
                Case "QUESTAO"
                    'PRIVILEGIO CADASTRO DE QUESTÕES DA AVALIAÇÃO DE REACAO
                    If HashTr8 = 0 Then
                        T_Priv.AvalReacQst = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.AvalReacQst, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            ' A denied question privilege closes the whole reaction path: question
                            ' registry, remote and in-person evaluation, grade display, and both
                            ' toolbar buttons.
                            FMDI.mnuAvlReacOpc(ConstOpTrnAvalReac.CadQst).Enabled = False
                            FMDI.mnuAvlReacOpc(ConstOpTrnAvalReac.AvlRemot).Enabled = False
                            FMDI.mnuAvlReacOpc(ConstOpTrnAvalReac.AvlPres).Enabled = False
                            FMDI.mnuAvlReacOpc(ConstOpTrnAvalReac.ExibNota).Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("QUESTAO").Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("FICHAAVAL").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("QUESTAO").Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("FICHAAVAL").Enabled = False
                    End If
                Case "TABINDIV"
                    'PRIVILEGIO AVALIAÇÃO DE REACAO-TABULAÇÃO INDIVIDUAL
                    If HashTr8 = 0 Then
                        T_Priv.AvalReacTabInd = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.AvalReacTabInd, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuAvlReacOpc(ConstOpTrnAvalReac.TabInd).Enabled = False
                        End If
                    End If

                Case "TABRES"
                    'PRIVILEGIO TABULAÇÂO-RESUMO
                    If HashTr8 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuAvlReacOpc(ConstOpTrnAvalReac.TabRes).Enabled = False
                        End If
                    End If

                Case "AVEFICTRN"
                    'PRIVILEGIO FICHA AVALIAÇÃO DE EFICÁCIA
                    If HashAci = 0 Then
                        ' Because the pass follows index order, HashAci here holds the value that
                        ' RELAT at slot 29 set. A denial disables the effectiveness entry and sets
                        ' HashTr8 for QUESTAOEFI through TABRESEFIC.
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuAvlOpc(ConstOpTrnAvaliacao.AvaliaEfic).Enabled = False
                            HashTr8 = 1
                        Else
                            HashTr8 = 0
                        End If
                    End If

                Case "QUESTAOEFI"
                    'PRIVILEGIO CADASTRO DE QUESTÕES DA AVALIAÇÃO DE EFICACIA
                    If HashTr8 = 0 Then
                        T_Priv.AvalEficQst = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.AvalEficQst, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuAvalEficOpc(ConstOpTrnAvalEfic.CadQstEfi).Enabled = False
                            FMDI.mnuAvalEficOpc(ConstOpTrnAvalEfic.AvlRemotEfi).Enabled = False
                            FMDI.mnuAvalEficOpc(ConstOpTrnAvalEfic.AvalEfic).Enabled = False
                            FMDI.mnuAvalEficOpc(ConstOpTrnAvalEfic.ExibNotaEfi).Enabled = False
                        End If
                    End If

                Case "IMPFICHEFI"
                    'PRIVILEGIO IMPORT,DE FICHAS DE EFICÁCIA
                    If HashTr8 = 0 Then
                        ' Importing effectiveness sheets is checked against crPrivTdDireitos, a
                        ' different level from the other effectiveness items.
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuAvalEficOpc(ConstOpTrnAvalEfic.ImportaEfic).Enabled = False
                        End If
                    End If

                Case "TABINDIVEF"
                    'PRIVILEGIO AVALIAÇÃO DE EFICÁCIA-TABULAÇÃO INDIVIDUAL
                    If HashTr8 = 0 Then
                        T_Priv.AvalEficTabInd = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.AvalEficTabInd, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuAvalEficOpc(ConstOpTrnAvalEfic.TabInd).Enabled = False
                        End If
                    End If
                Case "TABRESEFIC"
                    'PRIVILEGIO TABULAÇÂO-RESUMO DE EFICÁCIA
                    If HashTr8 = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuAvalEficOpc(ConstOpTrnAvalEfic.TabRes).Enabled = False
                        End If
                    End If

                Case "BIBLIO"
                    'PRIVILEGIO DA BIBLIOTECA
                    If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                        ' Library head: a denial disables the library menu and the BIBLIOTECA
                        ' button, and ACERVO and EDITOR skip their checks.
                        FMDI.mnuBiblio.Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("BIBLIOTECA").Enabled = False
                        HashAci = 1
                    Else
                        HashAci = 0
                    End If

                Case "ACERVO"
                    'PRIVILEGIO DO ACERVO
                    If HashAci = 0 Then
                        T_Priv.BibAcervo = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.BibAcervo, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuBibOpc(BibliotecaOpc.BiblioOpc).Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("BIBLIOTECA").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("BIBLIOTECA").Enabled = False
                    End If

                Case "EDITOR"
                    'PRIVILEGIO DO EDITOR
                    If HashAci = 0 Then
                        T_Priv.BibEditor = T_Rec(i).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.BibEditor, crEnumPrivilegios.crPrivVisuImple, 1) Then
                            FMDI.mnuBibOpc(BibliotecaOpc.EditorBib).Enabled = False
                        End If
                    End If

                Case "OPCOES"
                    'PRIVILEGIO DAS OPCOES
                    If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                        ' OPCOES has no member items; the HashAci it sets is overwritten by RELAT
                        ' in the next slot.
                        FMDI.mnuOpcoes.Enabled = False
                        HashAci = 1
                    Else
                        HashAci = 0
                    End If

                Case "RELAT"
                    'PRIVILEGIO DOS RELAT.
                    If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivVisuImple, 1) Then
                        ' Reports head: a denial disables the reports menu, and RELTRCPL through
                        ' RELESP skip their checks. Each report item is checked against
                        ' crPrivTdDireitos.
                        FMDI.mnuRelat.Enabled = False
                        HashAci = 1
                    Else
                        HashAci = 0
                    End If

                Case "RELTRCPL"
                    'PRIVILEGIO RELATÓRIO DE TREINAMENTO ON LINE
                    If HashAci = 0 Then
                        ' Report items store nothing in T_Priv; their privilege shows only in the
                        ' menu state.
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.RelTrnOnline).Enabled = False
                        End If
                    End If

                Case "RELTRRES"
                    'PRIVILEGIO RELATÓRIO DE TREINAMENTO RESUMO
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.RelTrnResumo).Enabled = False
                        End If
                    End If

                Case "RELAPPROF"
                    'PRIVILEGIO RELATÓRIO ALVO APROFUNDAMENTO
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.AppEstimRH).Enabled = False
                        End If
                    End If

                Case "RELFORM"
                    'PRIVILEGIO RELATÓRIO DE FORMULÁRIO DE AVALIACAO
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.FormularAVal).Enabled = False
                        End If
                    End If
                Case "TREXTRAPL"
                    'PRIVILEGIO RELATÓRIO DE EXTRATO POR PARTICIPANTE
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.RelExtratoPart).Enabled = False
                        End If
                    End If
                Case "RECDESPTR"
                    'PRIVILEGIO RELATÓRIO DO RECURSO/DESPESA
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.RelRecurso).Enabled = False
                        End If
                    End If
                Case "RELCOLTRN"
                    'PRIVILEGIO RELATÓRIO DE CONCLUSÂO
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.RelConclusao).Enabled = False
                        End If
                    End If
                Case "RELCURARE"
                    'PRIVILEGIO DO RELAT.TR-CURSOS POR ÁREA
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.RelCurArea).Enabled = False
                        End If
                    End If
                Case "RELGEPART"
                    'PRIVILEGIO DO RELAT. DE PARTIC. POR ORDEM ALFABETICA
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.RelPartAlfa).Enabled = False
                        End If
                    End If
                Case "RELESP"
                    'PRIVILEGIO DO RELATÓRIO-ESPECIFICO
                    If HashAci = 0 Then
                        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Rec(i).Privilegio, crEnumPrivilegios.crPrivTdDireitos, 1) Then
                            FMDI.mnuRelOpc(ConstOpTrnRel.RelEspecifico).Enabled = False
                        End If
                    End If
            End Select
            'Faz permuta dos Classall pelos respectivos módulos
            VB6Methods.DoEvents6()
        Next i
L186:
        ' Cleanup for every path, including the master user and the error handler. T_Rec is
        ' erased, so after the call the results survive only in T_Priv, P_PrivFatGraus and the
        ' enabled state of FMDI's menus and buttons.
        oSegMgr = Nothing
        VB6ArrayMethods.Erase6(T_Rec)
        Exit Function
L187:
        ' i is reused to hold the value CR_ExibeErros returns; since Resume L186 leaves the
        ' function, the loop counter is no longer needed.
        i = CR77Lib.oErr.CR_ExibeErros(ERR.Number, ERR.Description, 16, "Verificação de Acesso", 0)
        T_fVerificaAcesso = False
        Resume L186
        Resume
    End Function

End Module
