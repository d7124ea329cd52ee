' Updates a training plan from the event participations whose events ended within a date range
' picked on the form. cmdAtualiza_Click checks the range against the plan held in T_PlnCap, then
' reads participations sorted by course, event and person and walks them in one pass. On each new
' course it loads that course's H/C entries into vHCCurso through fBuscaHabilDoCurso. On each new
' event it splits the event value by the count from fCalcNroPartic. For each participant it writes
' history and profile rows through GeraHist and GeraPerfil. Skipped cases go to a per-station
' summary text file, shown at the end.
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods
Imports VBLibrary.VB6FileMethods
Imports VBLibrary.VB6ArrayMethods
Imports CRLib80.CRBiblioteca

''' <summary>
''' The form's shared state is vHCCurso, which is rebuilt per course, plus the globals T_PlnCap and
''' P_EmpCurso, which the update routine and its helpers read and write.
''' </summary>
Friend Class f77PlanoCapAtualiza
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Holds the current course's H/C list. Code, CodGrupoFator and NroGrau come from
    ''' fBuscaHabilDoCurso; NoPlano is reset and set per participant. The array is erased when the
    ''' update ends.
    ''' </summary>
    Private vHCCurso() As TD_HCCurso
    ''' <summary>
    ''' Profile objects are connected to the database once in Form_Load and reused by GeraPerfil for
    ''' every H/C written.
    ''' </summary>
    Private oPerfil As New o76CVPerfil
    Private oPerfilTrein As New o76CVPerfilTrein


    ''' <summary>
    ''' A NULL column reads as 0.
    ''' </summary>
    Private Function IsDBNullToDouble(ByVal pValor As Object) As Double
        If Not IsDBNull(pValor) Then IsDBNullToDouble = CDbl(pValor)
    End Function

    ''' <summary>
    ''' Returns the participant count of one event, 0 when there are none, or -1 after an error has
    ''' been reported. cmdAtualiza_Click costs the event on a positive count, logs and skips on 0,
    ''' and aborts on -1.
    ''' </summary>
    Private Function fCalcNroPartic(ByVal pCodCrs As String, ByVal pCodEve As String) As Short
        Dim oPartic As New oEventoPartic

        On Error GoTo L1

        fCalcNroPartic = 0
        oPartic.BD = HSIS.BDConexao
        oPartic.TipoBanco = HSIS.BDClasse
        oPartic.CodEmpresa = P_EmpCurso
        oPartic.CodCurso = pCodCrs
        oPartic.CodEvento = pCodEve
        fCalcNroPartic = oPartic.NroParticiantes

L0:     Exit Function
L1:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "fCalcNroPartic")
        fCalcNroPartic = -1
        Resume L0
    End Function

    ''' <summary>
    ''' Every exit after the hourglass is set goes through ExitSub, so the recordset, summary file,
    ''' progress bar and cursor are always released there. Subroutines are simulated with GoTo plus
    ''' the pilha stack, and the numeric labels let the error handler report where it stopped.
    ''' </summary>
    Private Sub cmdAtualiza_Click() Handles cmdAtualiza.Click
        Dim tSql As String, oRec As ADODB.Recordset
        Dim lo76HistTreinamem As o76HistTreinamem
        Dim lo76PlanoCapDetalhe As o76PlanoCapDetalhe
        Dim i As Short, nParam As Short
        Dim wCdHC As String
        Dim fNoPlano As Boolean
        Dim iFormaAprop As Short
        Dim iAux As Integer
        Dim nPerc As Single, j As Short
        Dim iFileNum As Short
        Dim sCodCurso As String, sCodEvento As String
        Dim dCustoEvento As Double, nNroPartic As Short
        Dim nCusto As Double, nHCNoPlano As Short, iRet As Short
        Dim sMinHcCurso As Boolean, iNroHCPlan As Short
        Dim sDataIni As String, sDataEvento As String

        ' Holds return points for the simulated subroutines: 1 returns to RetGotoP1, 2 returns to
        ' GotoProximo.
        Dim pilha As New Stack(Of Integer)

        ' L6 records Status 1 and a message that includes Erl(), the last numeric label reached,
        ' then shows the error form and resumes at ExitSub.
        On Error GoTo L6

        If Not IsDate6(txeDataInicio.FormattedText) Then
            nParam = oErr.CR_Msg(22, vbInformation, "Crítica") ' Data inválida!
            txeDataInicio.SetFocus()
            Exit Sub
        End If

        ' An empty final date becomes the start date, so the range covers a single day.
        If GetTextBoxValue(txeDataFinal) = "" Then
            txeDataFinal.Text = txeDataInicio.Text
        End If
        If Not IsDate6(txeDataFinal.FormattedText) Then
            nParam = oErr.CR_Msg(22, vbInformation, "Crítica") ' Data inválida!
            txeDataFinal.SetFocus()
            Exit Sub
        End If
        ' Rejects a final date earlier than the start date.
        If DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText) < 0 Then
            nParam = oErr.CR_Msg(238, vbCritical, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If
        ' The range must lie inside the plan's validity: the start may not precede DataInicio, and
        ' the next check keeps the final date from passing DataFinal.
        If DateDiff6("d", (txeDataInicio.FormattedText), (T_PlnCap.DataInicio)) > 0 Then
            Call MsgBox6("Data fora da vigência do Plano!", vbCritical, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If
        If DateDiff6("d", (txeDataFinal.FormattedText), (T_PlnCap.DataFinal)) < 0 Then
            Call MsgBox6("Data fora da vigência do Plano!", vbCritical, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If
        sDataIni = txeDataInicio.FormattedText
        sDataEvento = txeDataFinal.FormattedText

        ' The cursor is restored only at ExitSub, so the early returns above happen before it is
        ' changed.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

2000:   lo76HistTreinamem = New o76HistTreinamem
3000:   With (lo76HistTreinamem)
4000:       .BDConexao = HSIS.BDConexao
5000:       .BDClasse = HSIS.BDClasse
6000:   End With
8000:   lo76PlanoCapDetalhe = New o76PlanoCapDetalhe
9000:   With (lo76PlanoCapDetalhe)
10000:      .BDConexao = HSIS.BDConexao
11000:      .BDClasse = HSIS.BDClasse
12000:  End With

14000:  ProgBar.Visible = True
15000:  ProgBar.Value = 0

        '--------------------------------------------------------------
        ' Calcula % p/ a Barra de Progressão:
17000:  '
18000:  tSql = "SELECT count(evpCodPessoa) as C "
19000:  tSql = tSql & " FROM TRN_EVENTO_PARTICIP,TRN_EVENTO"
20000:  tSql = tSql & " WHERE evpCodEmpresa =eveCodEmpresa"
21000:  tSql = tSql & " AND evpCodCurso =eveCodCurso"
22000:  tSql = tSql & " AND evpCodEvento=eveCodEvento"
23000:  tSql = tSql & " AND evpCodEmpresa ='" & Replace(P_EmpCurso, "'", "''") & "'"
24000:  tSql = tSql & " AND eveDataTermino BETWEEN "
25000:  tSql = tSql & oLib.CR_FormatData((sDataIni), HSIS.BDClasse)
26000:  tSql = tSql & " AND " & oLib.CR_FormatData((sDataEvento), HSIS.BDClasse)
28000:  oRec = HSIS.BDConexao.Execute(tSql)
29000:  iAux = 0
30000:  If Not oRec.EOF Then
31000:      iAux = 0 & oRec.Fields.Item("c").Value
32000:  End If
33000:  If iAux = 0 Then
34000:      Call MsgBox6("Nenhum Evento para atualizar!", vbInformation, "Atualização")
35000:      GoTo ExitSub
36000:  End If
37000:  nPerc = 100 / iAux
38000:  iAux = 1
39000:  '--------------------------------------------------------------
40000:  tSql = "SELECT TRN_EVENTO_PARTICIP.*,crsCargaHoraria,eveDataInicio,eveDataTermino,"
41000:  tSql = tSql & "eveValorEvento,mteNroMatrExterno"
42000:  tSql = tSql & " FROM TRN_EVENTO_PARTICIP,TRN_EVENTO,TRN_CURSO,MATRICULA_EXTERNA"
43000:  tSql = tSql & " WHERE evpCodEmpresa=eveCodEmpresa"
44000:  tSql = tSql & " AND evpCodCurso=eveCodCurso"
45000:  tSql = tSql & " AND evpCodEvento=eveCodEvento"
46000:  tSql = tSql & " AND evpCodEmpresa=crsCodEmpresa"
47000:  tSql = tSql & " AND evpCodCurso=crsCodCurso"
48000:  tSql = tSql & " AND evpCodEmpresa ='" & Replace(P_EmpCurso, "'", "''") & "'"
49000:  tSql = tSql & " AND evpCodPessoa=mteCodPessoa"
50000:  tSql = tSql & " AND eveDataTermino BETWEEN "
51000:  tSql = tSql & oLib.CR_FormatData((sDataIni), HSIS.BDClasse)
52000:  tSql = tSql & " AND " & oLib.CR_FormatData((sDataEvento), HSIS.BDClasse)
53000:  tSql = tSql & " ORDER BY evpCodCurso,evpCodEvento,evpCodPessoa"
        ' The count recordset is closed before the variable is reused for the detail query.
        oRec.Close()
        oRec = Nothing
55000:  oRec = HSIS.BDConexao.Execute(tSql)
57000:  If oRec.EOF Then
58000:      Call MsgBox6("Nenhum Evento para atualizar!", vbInformation, "Atualização")
59000:      GoTo ExitSub
60000:  End If

61000:  sMinHcCurso = False
62000:  T_ModoResumo = 1
63000:  iFileNum = FreeFile6()
64000:  Call FileOpen6(iFileNum, HSIS.DiretorioTemp & "Resumo" & Format6(HSIS.NroEstacao, "0#") & ".txt", OpenMode.Output)
65000:  sCodCurso = ""
66000:  sCodEvento = ""

67000:  '
' Top of the per-row loop. Each pass handles one participation row: a change of course or event
' refreshes the cached course and event data, then the person is processed.
NovaOperacao:
68000:  DoEvents6()

69000:  With T_PlnCap

70000:      If oRec.Fields.Item("evpCodCurso").Value <> sCodCurso Then
71000:          .Curso = oRec.Fields.Item("evpCodCurso").Value
72000:          iNroHCPlan = fBuscaHabilDoCurso(oRec.Fields.Item("evpCodCurso").Value)
73000:          If IsDBNullToDouble(oRec.Fields.Item("crsCargaHoraria").Value) = 0 Then
74000:              sMinHcCurso = True
75000:              Call FilePrintLine6(iFileNum, "*** Curso:" & .Curso & " - carga horária zerada")
76000:          End If
77000:          If iNroHCPlan < 1 Then
78000:
79000:              sMinHcCurso = True
80000:              Call FilePrintLine6(iFileNum, "*** Curso:" & .Curso & " - sem Habil/Conhec. associados")
81000:
82000:              sCodCurso = oRec.Fields.Item("evpCodCurso").Value
83000:              Do While Not oRec.EOF
84000:                  If sCodCurso <> oRec.Fields.Item("evpCodCurso").Value Then
85000:                      Exit Do
86000:                  End If
87000:                  ProgBar.Value = If(iAux * nPerc > 100, 100, iAux * nPerc)
88000:                  iAux = iAux + 1
89000:                  oRec.MoveNext()
90000:                  DoEvents6()
91000:              Loop
92000:              If oRec.EOF Then
93000:                  GoTo GravaLog
94000:              Else
95000:                  GoTo NovaOperacao
96000:              End If
97000:          End If
98000:          sCodCurso = "" & oRec.Fields.Item("evpCodCurso").Value
99000:          sCodEvento = ""
100000:         .CHCurso = IsDBNullToDouble(oRec.Fields.Item("crsCargaHoraria").Value)
101000:     End If
102000:     If oRec.Fields.Item("evpcodevento").Value <> sCodEvento Then
103000:         sCodEvento = "" & oRec.Fields.Item("evpcodevento").Value
104000:         .CustoIndiv = 0
105000:         nNroPartic = fCalcNroPartic(sCodCurso, sCodEvento)
106000:         If nNroPartic > 0 Then
107000:             dCustoEvento = oLib.CR_fFormataValor(IsDBNullToDouble(oRec.Fields.Item("eveValorEvento").Value))
108000:             .CustoIndiv = dCustoEvento / nNroPartic
109000:         ElseIf nNroPartic = 0 Then
110000:             sMinHcCurso = True
111000:             Call FilePrintLine6(iFileNum, "*** Evento:" & sCodEvento & " - sem participantes")
112000:             GoTo GotoProximo
113000:         Else
114000:             GoTo ExitSub
115000:         End If
116000:     End If
            ' This catches later rows of an event whose count was 0. Their sCodEvento already
            ' matches, so the block above is skipped, but the participant still must not be
            ' processed.
            If nNroPartic = 0 Then GoTo GotoProximo
117000:     .Matricula = oRec.Fields.Item("mteNroMatrExterno").Value
118000:     .CodPessoa = oRec.Fields.Item("evpCodpessoa").Value
119000:     .CodEvento = "" & oRec.Fields.Item("evpcodevento").Value
121000:     nParam = T_f76RegCursoCurriculo((oRec.Fields.Item("evpCodpessoa").Value), ("" & oRec.Fields.Item("evpcodevento").Value), ("" & oRec.Fields.Item("evpCodCurso").Value), IsDBNullToDouble(oRec.Fields.Item("evpSituacao").Value), ("" & oRec.Fields.Item("evpConceito").Value))
123000:     If Not IsDBNull(oRec.Fields.Item("eveDataTermino").Value) AndAlso IsDate(oRec.Fields.Item("eveDataTermino").Value) Then sDataEvento = Format6("" & oRec.Fields.Item("eveDataTermino").Value, "dd/mm/yyyy")
            'Verifica se o Participante estava lotado na data de término do evento e pega o número da lotação
124000:     nParam = oModObj.CR_fGetLotHistPessoa(.CodPessoa, sDataEvento, .CodLotacao, .NomeLotacao, I_dArgRet)
125000:     If nParam Then
126000:         If .CodLotacao = "" Then
127000:             .Status = 0
128000:             .MsgErro = "Colaborador sem Lotação!"
129000:             Call FilePrintLine6(iFileNum, "*** Matr:" & .Matricula & " - Colaborador sem Lotação no Histórico de Lotações!")
130000:             sMinHcCurso = True
131000:             fPlanoCapErro.Show(1)
132000:             If .Status = 0 Then
133000:                 GoTo GotoProximo
134000:             Else
135000:                 GoTo ExitSub
136000:             End If
                End If
138000:     Else
139000:         GoTo ExitSub
140000:     End If
        End With '(T_PlnCap)

141000: pilha.Push(1)
        ' Pushes 1 and runs GotoP1, which marks the H/C entries present in the person's plan
        ' detail and picks iFormaAprop. RetGotoP1 then pushes 2 so GravaHist returns to
        ' GotoProximo.
        GoTo GotoP1
RetGotoP1:
        pilha.Push(2)
        GoTo GravaHist
' Advances the progress bar and the recordset. For example, a count of 40 gives nPerc 2.5, so row
' 40 reaches 100. The cap matters because the count query lacks the course and
' external-registration joins, so the row counts need not match.
GotoProximo:
        ProgBar.Value = If(iAux * nPerc > 100, 100, iAux * nPerc)
        iAux = iAux + 1
        oRec.MoveNext()
        If Not oRec.EOF Then GoTo NovaOperacao
' Reached when the rows run out, either from the normal loop or after skipping a course's rows. It
' is not reached from the GoTo ExitSub aborts.
GravaLog:
        ' ******************************
        ' Grava LOG de Auditoria:
        ' ******************************
        With T_PlnCap
            oAudit.CR_Registra("Atualização do Plano de Capcit.:" & .CodPlano & "/" & .VERSAO & "." & .Revisão)
        End With

' Common cleanup for success, abort and error. It runs once per click.
ExitSub:
        If Not oRec Is Nothing Then oRec.Close()
        oRec = Nothing
        lo76HistTreinamem = Nothing
        lo76PlanoCapDetalhe = Nothing
        ProgBar.Visible = False

        ' vHCCurso is emptied so the next click rebuilds it from fBuscaHabilDoCurso.
        Erase6(vHCCurso)
        FileClose6(iFileNum)
        ' The summary is shown only if some course, event or participant was logged as skipped.
        If sMinHcCurso Then
            Call fResumo.Show(1)
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L6:
        T_PlnCap.Status = 1
        T_PlnCap.MsgErro = "Linha: " & Erl() & "(" & Err.Number & ")-" & Err.Description
        Call fPlanoCapErro.Show(1)
        Resume ExitSub
' Deletes the person's existing history for this course, event and plan revision before writing
' one row per H/C. A rerun over the same range therefore replaces rows instead of adding to them.
GravaHist:
        With lo76HistTreinamem
            .CodCurso = T_PlnCap.Curso
            .CodEvento = T_PlnCap.CodEvento
            .CodPlanoEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_PlnCap.CodPlano
            .VersaoPlano = T_PlnCap.VERSAO
            .RevisaoPlano = T_PlnCap.Revisão
            .CodPessoa = T_PlnCap.CodPessoa
            .Exclui(1)
        End With
        ' Each H/C of the course gets a history row, with the cost share and apportion form set in
        ' GotoP1. Profile rows are written only for H/C entries that have a factor group and were
        ' found in the person's plan detail.
        For i = 0 To UBound6(vHCCurso)
            wCdHC = vHCCurso(i).Codigo
            fNoPlano = vHCCurso(i).NoPlano
            '       Grava no Hst de Treinamento:
            Call GeraHist(lo76HistTreinamem, lo76PlanoCapDetalhe, wCdHC, nCusto, iFormaAprop, fNoPlano)
            '       Grava perfil/CV:
            If Trim(vHCCurso(i).CodGrupoFator) <> "" And fNoPlano = True Then
                Call GeraPerfil(i, wCdHC, iRet)
            End If
        Next i
        GoTo RetornaGoSub
'----------------------------------------------------
GotoP1:
'----------------------------------------------------
        For j = 0 To UBound6(vHCCurso)
            ' Clears every NoPlano flag first, because vHCCurso is shared by all participants of
            ' the course.
            vHCCurso(j).NoPlano = False
        Next j
        ' Splits the per-person cost evenly across the course's H/C entries. For example, an event
        ' value of 1200 with 4 participants gives 300, and 3 H/C entries give 100 each. iNroHCPlan
        ' is at least 1 here, since courses with fewer entries were skipped.
        nCusto = T_PlnCap.CustoIndiv / iNroHCPlan
        iFormaAprop = 1
        nHCNoPlano = 0
        With lo76PlanoCapDetalhe
            .CodEmpresa = P_EmpCurso
            .CodEmpresaAtual = "001"
            .CodPessoa = T_PlnCap.CodPessoa
            .CodPlanoCapacitacao = T_PlnCap.CodPlano
            .VERSAO = T_PlnCap.VERSAO
            .Revisao = T_PlnCap.Revisão
            ' Opens the person's plan detail for this plan, version and revision. Retorno 1 keeps
            ' every flag False and uses form 2; any value other than 0 or 1 aborts.
            .MontaSet(1, "")
            If .Retorno = 1 Then
                iFormaAprop = 2
                GoTo RetornaGoSub
            ElseIf .Retorno = 0 Then
                ' Form 1 is kept when the plan closing date falls after the event end date, or
                ' when the detail's initial allocation equals the allocation found for this event.
                ' Otherwise the empty branch falls through to form 2.
                If DateDiff6("d", sDataEvento, (T_PlnCap.DataFechamento)) > 0 OrElse .CodLotInicial = T_PlnCap.CodLotacao Then
                Else
                    ' Colaborador mudou de Lota durante o curso e não foi substituído, então o Custo deve ser apropriado
                    iFormaAprop = 2
                    GoTo RetornaGoSub
                End If
            ElseIf .Retorno <> 0 Then
                GoTo ExitSub
            End If
            ' Walks the detail rows and flags each vHCCurso entry whose code matches the detail's
            ' CodHabilConhecimento.
            Do While .Retorno = 0
                For j = 0 To UBound6(vHCCurso)
                    If vHCCurso(j).Codigo = .CodHabilConhecimento Then
                        vHCCurso(j).NoPlano = True
                        nHCNoPlano = nHCNoPlano + 1
                    End If
                Next j
                .LeProximo(0)
            Loop
        End With
'----------------------------------------------------
RetornaGoSub:
        ' Pops the return point pushed before the jump. An empty stack raises error 3, which lands
        ' in L6.
        If pilha.Count = 0 Then Err.Raise(3)
        Select Case pilha.Pop()
            Case 1
                GoTo RetGotoP1
            Case 2
                GoTo GotoProximo
        End Select

    End Sub

    ''' <summary>
    ''' Writes two profile records for one H/C. The plain profile is saved with Salva(1) only when
    ''' BuscaChave returns 0. The training profile uses Salva(1) on 0 and Salva(2) otherwise. The
    ''' last BuscaChave result is passed back through rt.
    ''' </summary>
    Private Sub GeraPerfil(ByVal Cont As Short, ByVal sCdHC As String, ByRef rt As Short)
        With (oPerfil)
            .CodPessoa = T_PlnCap.CodPessoa
            .CodGrupoFator = vHCCurso(Cont).CodGrupoFator
            .CodFator = sCdHC
            .OrdemGrau = vHCCurso(Cont).NroGrau
            rt = .BuscaChave()
            If rt = 0 Then
                Call .Salva(1)
            End If
        End With
        With (oPerfilTrein)
            .Codpessoa = T_PlnCap.CodPessoa
            .CodGrupoFator = vHCCurso(Cont).CodGrupoFator
            .CodFator = sCdHC
            .OrdemGrau = vHCCurso(Cont).NroGrau
            .CodEmpresaCurso = P_EmpCurso
            .CodCurso = T_PlnCap.Curso
            .CodEvento = T_PlnCap.CodEvento
            rt = .BuscaChave()
            If rt = 0 Then
                Call .Salva(1)
            Else
                Call .Salva(2)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the history key and values from T_PlnCap, then marks the H/C as realized in the plan
    ''' detail under the current allocation.
    ''' </summary>
    Private Sub GeraHist(ByRef oHstTrn As o76HistTreinamem, ByRef oPlnDet As o76PlanoCapDetalhe, ByVal sCdHC As String, ByVal dCusto As Double, ByVal iFormaAprop As Short, ByVal fHC_OK As Boolean)
        Dim rt As Short
        With (oHstTrn)
            .CodCurso = T_PlnCap.Curso
            .CodEvento = T_PlnCap.CodEvento
            .CodPlanoEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_PlnCap.CodPlano
            .VersaoPlano = T_PlnCap.VERSAO
            .RevisaoPlano = T_PlnCap.Revisão
            .CodPessoa = T_PlnCap.CodPessoa
            .CodHabilConhecim = sCdHC
            .CodLotacao = T_PlnCap.CodLotacao
            .Custo = dCusto
            ' An H/C not found in the person's plan detail is always written with apportion form
            ' 2, whatever GotoP1 chose.
            If Not fHC_OK Then
                .Apropriacao = 2
            Else
                .Apropriacao = iFormaAprop
            End If
            .CargaHoraria = T_PlnCap.CHCurso
            rt = .BuscaChave()
            Call .Salva(-1)
        End With
        With (oPlnDet)
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_PlnCap.CodPlano
            .VERSAO = T_PlnCap.VERSAO
            .Revisao = T_PlnCap.Revisão
            .CodPessoa = T_PlnCap.CodPessoa
            .CodLotInicial = T_PlnCap.CodLotacao
            .CodHabilConhecimento = sCdHC
            Call .SetRealizado()
        End With
    End Sub

    Private Sub cmdOK_Click()
        Call Unload6(Me)
    End Sub

    ''' <summary>
    ''' Only the "SAI" button key is handled, and it closes the form. Errors are shown through oErr.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Rotina de Barra de Serviços!
        ' ************************************
        On Error GoTo L0
        Select Case button.Key
            Case "SAI"
                Call Unload6(Me)
        End Select
        Exit Sub
L0:     Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    ''' <summary>
    ''' Centers the form on FMDI, shows the plan's code, name and version.revision in the status
    ''' bar, and preloads the date range with the plan's validity.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Icon = FMDI.Icon
        Top = (FMDI.Height - Height) / 2
        Left = (FMDI.Width - Width) / 2
        stBar_Control.Width = (Width / 15) - 1
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("0000000")

        With oPerfil
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With oPerfilTrein
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        With T_PlnCap
            stBar.Panels(1).Text = .CodPlano
            stBar.Panels(2).Text = .DenomPlano
            stBar.Panels(3).Text = .VERSAO & "." & .Revisão
            txeDataInicio.Text = (.DataInicio)
            txeDataFinal.Text = (.DataFinal)
            ' Busca Data de Fechamento:
            .DataFechamento = T_fBuscaDataFecham()
            ' Without a closing date the plan start is used, so the closing-date test in GotoP1
            ' compares against DataInicio.
            If .DataFechamento = "" Then
                .DataFechamento = (.DataInicio)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Rebuilds vHCCurso for one course and returns how many H/C rows were read, or -1 after
    ''' reporting an error. With no rows the array keeps one default element and 0 is returned,
    ''' which makes the caller skip the course.
    ''' </summary>
    Public Function fBuscaHabilDoCurso(ByVal pCodCurso As String) As Short
        '+---------------------+
        '|  H/C do Curso       |
        '+---------------------+
        Dim i As Short, iIndex As Short
        Dim lOCurso_Hab As oCursoHabilidad
        On Error GoTo L1

        Erase6(vHCCurso)
        ' The array starts with one slot so the first row fills index 0. Later rows grow it with
        ' ReDim Preserve, for example 3 rows give indexes 0 to 2.
        ReDim vHCCurso(0)
        iIndex = 0
        fBuscaHabilDoCurso = 0
        lOCurso_Hab = New oCursoHabilidad
        With lOCurso_Hab
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = P_EmpCurso
            .CodCurso = pCodCurso
            .TotalSet = True
            .MontaSet()
            i = 0
            Do While .Retorno = 0
                iIndex = iIndex + 1
                If i > 0 Then
                    ReDim Preserve vHCCurso(i)
                End If
                vHCCurso(i).Codigo = .CodHabilidade
                vHCCurso(i).NoPlano = False
                vHCCurso(i).CodGrupoFator = .CodGrupoFator
                vHCCurso(i).NroGrau = .NroGrau
                i = i + 1
                .LeProximo()
            Loop
        End With
        Return iIndex
L0:     Exit Function
L1:
        oErr.CR_TrataErros(Err.Number, (ErrorToString()), 0, "Busca H/C do Curso")
        fBuscaHabilDoCurso = -1
        Resume L0
    End Function


    ''' <summary>
    ''' Selecting the whole text on focus lets a typed date replace the current one.
    ''' </summary>
    Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus
        txeDataFinal.SelStart = 0
        txeDataFinal.SelLength = Len6(txeDataFinal.Text)
    End Sub

    Private Sub txeDataInicio_GotFocus() Handles txeDataInicio.GotFocus
        txeDataInicio.SelStart = 0
        txeDataInicio.SelLength = Len6(txeDataInicio.Text)
    End Sub
End Class
