' Tabulates the answers to a chosen efficacy-interview form for a course and date range. Each
' question's counts and shares go into the TVQuestoes tree, and in the same pass each row is
' written through oTabImp under this station's number. cmdTabula_Click checks the inputs, clears
' this station's print rows, sets up oFchInd and runs sTabulaGrupo once for the whole company or
' once per branch or lotação. sTabulaGrupo gathers counts in the shared T_TRN.T_Tab array and
' passes each question to sGravaQuestao, which adds tree nodes and calls GravaImgImpressao for
' each printed row. sImprime later prints a report filtered on the same station number, so it
' shows the latest tabulation; Form_Load must first give the data objects their connection, and
' PL1_Change fills the form, course and lotação fields.
Imports VBLibrary.VB6Methods

Friend Class f77AvalEficFichaTabulacao
    Inherits VBLibrary.VB6Form
    '--------------------------------------------------------------------------------
    'Declaração de Variáveis Form
    '--------------------------------------------------------------------------------

    'Gerenciador de Relatórios
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    'Objeto de Acesso a Dados - Fichas preenchidas pelo entrevistador
    Dim oFchInd As New o77AvalEficFichaIndiv

    'Objeto de Acesso a Dados - Tabela dos Títulos das Colunas
    Dim oQstTit As New o77AvalEficTituloColuna

    'Objeto de Acesso a Dados - Tabela de Questões
    Dim oQst As New o77AvalEficQuestoes

    'Objeto de Acesso a Dados - Relatório de Tabulação de Resultados para Impressão
    Dim oTabImp As New o77AvalEficTabulaImp

    Dim vtTpPess() As Object
    ''' <summary>
    ''' Lotação code returned by picklist index 0 in PL1_Change; cmdTabula_Click passes it to
    ''' oFchInd as CodLotacaoEsp.
    ''' </summary>
    Dim sLotac As String = ""
    Dim ExibeTab As Short
    ''' <summary>
    ''' 0 for employees and 1 for candidates, set in opCand_Click and passed to oFchInd.Candidato.
    ''' </summary>
    Dim iCandidato As Short

    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opRes As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opCand As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' cmdTabula_Click has no Handles clause, so this line is what connects it to the button.
        AddHandler cmdTabula.Click, AddressOf cmdTabula_Click
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_002, cmdPlst_000, cmdPlst_001})
        opRes = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRes_001, opRes_002, opRes_000})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
        opCand = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCand_000, opCand_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Adds one entry per person type in the form "code-denomination"; fSqlTpPess takes the text
    ''' before the first hyphen as the code, so both must keep that format.
    ''' </summary>
    Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6ListBox)
        'Carrega a lista de Tipos de Pessoas - disponíveis no SOC

        Dim oTpPess As New o77TipoPessoa
        Dim Ind As Short
        oTpPess.BD = HSIS.BDConexao
        On Error GoTo Err_Carga

        oTpPess.SetTotal = True
        oTpPess.MontaSet()
        Ind = 0
        ' MontaSet opens the full set (SetTotal True) and Retorno stays 0 while a row is current;
        ' LeProximo moves on, so an empty set adds nothing and leaves Ind at 0.
        Do While oTpPess.Retorno = 0
            pLstTpPess.AddItem(oTpPess.CodTipoPessoa & "-" & oTpPess.Denominacao)
            Ind = Ind + 1
            oTpPess.LeProximo()
        Loop

        ' ReDim takes the upper bound, so with 5 types loaded the array has slots 0 to 5.
        ReDim vtTpPess(Ind)
Sai_Carga:
        Exit Sub

Err_Carga:
        ' After the shared handler reports the failure, Resume leaves the sub, and the list keeps
        ' whatever items were added before it.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, CR77Lib.CR_SHORT_ZERO, "Entrevista de Admissão")
        Resume Sai_Carga
    End Sub

    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        'Desmarca todas as opções da Tabela de Tipos de Pessoa

        Dim i As Short

        ' Runs from 0 to ListCount - 1, so an empty list is left untouched.
        For i = 0 To lstTpPes.ListCount - 1 Step 1
            lstTpPes.Selected(i) = False
        Next i
    End Sub

    ''' <summary>
    ''' Prints the tabulation report for this station from the rows GravaImgImpressao stored, so a
    ''' tabulation must have run first for the report to hold data.
    ''' </summary>
    Private Sub sImprime()

        On Error GoTo Err_sImprime

        Dim sSubReportName As String
        Dim Ind As Short
        Dim PerIni As Object
        Dim PerFim As Object

        'Evita impressão sem escolha da Ficha a ser Impressa
        If Trim(txCodFicha.Text) = "" Then
            ' Checks run in order (form code, start date, end date) and stop at the first failure,
            ' before the pointer is made busy, so these exits need no pointer reset.
            CR77Lib.oErr.CR_Msg(MSG24, MB_OK + MB_ICONSTOP, C_Critica)
            cmdPlst(1).SetFocus()
            Exit Sub
        End If

        'Verifica se os períodos são datas válidas
        If Not IsDate6(txeDtInicio.Text) Then
            CR77Lib.oErr.CR_Msg(MSG22, MB_OK + MB_ICONINFORMATION, C_Critica)
            Me.txeDtInicio.SetFocus()
            Exit Sub
        End If
        If Not IsDate6(txeDtFim.Text) Then
            CR77Lib.oErr.CR_Msg(MSG22, MB_OK + MB_ICONINFORMATION, C_Critica)
            Me.txeDtFim.SetFocus()
            Exit Sub
        End If

        PerIni = txeDtInicio.Text
        PerFim = txeDtFim.Text

        'Prepara Report Manager para impressão
        Me.MousePointer = ProcExecutg

        ' An empty SubreportToChange points the following calls at the main report; the loop
        ' further down switches it to each subreport in turn.
        Report1.SubreportToChange = ""
        ' Logs on for the main report; the selection formula that follows keeps only rows under
        ' this station's number, the value cmdTabula_Click sets on oTabImp before clearing and
        ' filling it.
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        'Definição da fórmula de seleção do Cabeçalho
        Report1.SelectionFormula = "{TRN_AVALEFIC_TABIMP.etiNroEstacao} = " & HSIS.NroEstacao

        ' Apostrophes are doubled so the name stays one quoted formula string, e.g. A'B becomes
        ' 'A''B'.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)

        Report1.SetFormula(("PeriodoInic= '" & PerIni & "'"), 1)
        Report1.SetFormula(("PeriodoFim= '" & PerFim & "'"), 2)
        Report1.SetFormula(("FichaEntrevista= '" & txCodFicha.Text & "'"), 3)

        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rttbae", False, CR77Lib.CR_SHORT_ZERO)

        'Processa todos os SubRelatórios
        For Ind = 0 To Report1.GetNSubreports() - 1 Step 1
            ' Each subreport is selected by name and logged on separately; with no subreports the
            ' loop does not run.
            sSubReportName = Report1.GetNthSubreportName(Ind)
            Report1.SubreportToChange = sSubReportName
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Next Ind

        ' Action(1) starts the output; on failure the report manager's own code and message are
        ' shown, and the audit entry below is written either way.
        If Not Report1.Action(1) Then
            CR77Lib.oErr.CR_ExibeErros((Report1.CodErro), (Report1.MsgErro), 16, "Impressão", CR77Lib.CR_SHORT_ZERO)
        End If

        CR77Lib.oAudit.CR_Registra("Imprime Tabulação de Resultados")

' The normal path and the error handler both end here, so the busy pointer is restored in both
' cases.
Sai_sImprime:
        Me.MousePointer = ProcNormal
        Exit Sub

Err_sImprime:
        CR77Lib.oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Impressão", CR77Lib.CR_SHORT_ZERO)
        Resume Sai_sImprime
    End Sub

    ''' <summary>
    ''' Wired in New. Tabulates the answers to the form txCodFicha for course txCodCurso in the
    ''' period: under each question the tree shows, for a choice question, every answer column with
    ''' its count and its share of the forms (N/R for no answer), and for a free-text question the
    ''' people who answered (Tag "#question%person", read by TVQuestoes_NodeClick). Every row also
    ''' goes to oTabImp for printing. With a break by branch or lotação (opRes) it is done once for
    ''' each branch or lotação with answers in the emission scope (optOpc).
    ''' </summary>
    Private Sub cmdTabula_Click()
        Dim i As Short
        Dim vFil() As String
        Dim vLot() As String
        Dim NoGrupo As VBLibrary.VB6Node

        ' The form code is checked before the course code; a blank one shows its message and moves
        ' focus to the matching picklist button.
        If Trim(txCodFicha.Text) = "" Then
            CR77Lib.oErr.CR_Msg(MSG24, MB_OK + MB_ICONSTOP, C_Critica)
            cmdPlst(1).SetFocus()
            Exit Sub
        End If
        If Trim(txCodCurso.Text) = "" Then
            CR77Lib.oErr.CR_Msg(407, 16, "Crítica")
            cmdPlst(2).SetFocus()
            Exit Sub
        End If

        On Error GoTo Trata_Erro
        Me.MousePointer = ProcExecutg

        ' This station's earlier rows are removed first, so the printed report holds only the rows
        ' of this run.
        oTabImp.NroEstacao = HSIS.NroEstacao
        oTabImp.Exclui()
        With TVQuestoes
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1
            ' Every group and question node hangs off the key "Root", so it must exist before any
            ' tabulation.
            NoGrupo = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Questões Tabuladas", 0, 0)
            NoGrupo.Image = 24
            NoGrupo.Expanded = True
        End With

        With oFchInd
            .CodEmpresa = HSIS.CodEmpresa
            .CodEmpCurso = P_EmpCurso
            .CodCurso = txCodCurso.Text
            .CodFicha = txCodFicha.Text
            .Candidato = iCandidato
            .IncluiDesligados = chkIncluiDesligados.Value
            ' Built from the ticked person types; an empty string adds no person-type condition.
            .SqlTpPess = fSqlTpPess()
            ' TVQuestoes_NodeClick leaves TipoBusca at 9, so it is set back to 0 before every
            ' tabulation.
            .TipoBusca = 0
            .TotalSet = True
            ' Scope (optOpc) and break (opRes) map to 0, 1 or 2 according to the first option that
            ' is set.
            .GerEsp = If(optOpc(0).Value, 0, If(optOpc(1).Value, 1, 2))
            .NroFilialEsp = Val(cbFilial.Text)
            .CodLotacaoEsp = sLotac
            .CodQuebra = If(opRes(0).Value, 0, If(opRes(1).Value, 1, 2))
            If opRes(0).Value Then
                ' Company break: a single pass with branch 0 and no lotação, directly under Root.
                sTabulaGrupo("Root", 0, "")
            Else
                ' Fills ListaFil and ListaFilLot with the branches, and their lotações, that have
                ' answers in the period; the two lists are read in step by index.
                .BuscaFilialLotacao(txeDtInicio.FormattedText, txeDtFim.FormattedText)
                ' Both lists end with a comma, so their last element is empty.
                vFil = Split(.ListaFil, ",")
                vLot = Split(.ListaFilLot, ",")
                ' Example: ListaFil "1,3," splits to {"1","3",""}, UBound is 2, so i runs over 0
                ' and 1 and the empty tail is skipped.
                For i = 0 To UBound(vFil) - 1
                    .NroFilialEsp = Val(vFil(i))
                    .CodLotacaoEsp = If(opRes(2).Value, vLot(i), "")
                    ' Group keys G0, G1, … keep the question keys built from them distinct across
                    ' groups, because question numbering restarts at 1 in each sTabulaGrupo call.
                    NoGrupo = TVQuestoes.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "G" & i, "Filial " & vFil(i) & If(opRes(2).Value, " / Lotação " & vLot(i), ""), 0, 0)
                    NoGrupo.Image = 12
                    NoGrupo.Expanded = True
                    sTabulaGrupo("G" & i, Val(vFil(i)), If(opRes(2).Value, vLot(i), ""))
                Next i
            End If
        End With
        ' Reached only when the whole tabulation succeeds; an error resumes at Sai and skips it.
        CRTBAR1.CR_SetBarra("0000001")

Sai:
        Me.MousePointer = ProcNormal
        Exit Sub

Trata_Erro:
        ' Tree nodes and oTabImp rows added before the error stay in place.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Tabulação")
        Resume Sai
    End Sub

    ''' <summary>
    ''' The person types ticked in lstTpPes as a condition for SqlTpPess, or "" when none is ticked.
    ''' </summary>
    Private Function fSqlTpPess() As String
        Dim i As Short
        Dim lsLista As String = ""
        ' Example: ticked items "01-A" and "02-B" build ",'01','02'"; Mid from position 2 drops
        ' the leading comma, giving " AND pesTipoPessoa IN ('01','02')".
        For i = 0 To lstTpPes.ListCount - 1
            If lstTpPes.Selected(i) Then
                lsLista = lsLista & ",'" & Replace(Strings.Left(lstTpPes.List(i), InStr(lstTpPes.List(i), "-") - 1), "'", "''") & "'"
            End If
        Next i
        If lsLista <> "" Then fSqlTpPess = " AND pesTipoPessoa IN (" & Mid(lsLista, 2) & ")" Else fSqlTpPess = ""
    End Function

    ''' <summary>
    ''' One tabulation under the tree node pPai, for the branch and lotação oFchInd is set to. The
    ''' answer counts are read into T_TRN.T_Tab, one row per question and answer column, with the
    ''' rows of a question next to each other.
    ''' </summary>
    Private Sub sTabulaGrupo(ByVal pPai As String, ByVal iFilProc As Short, ByVal iLotProc As String)
        Dim iQtdFichas, PtrQst, Ult, iQstAtual, iPtrQst, iQst, iDimCol, iNroQstAnt, iCont As Short
        Dim vCols() As TD_TabRespostas

        ' The number of forms in the period is the denominator of every share; with none, nothing
        ' is added and the group node stays empty.
        iQtdFichas = oFchInd.CalcNroFichas(txeDtInicio.FormattedText, txeDtFim.FormattedText)
        If iQtdFichas < 1 Then Exit Sub
        oFchInd.BuscaDadosTabulacao(txeDtInicio.FormattedText, txeDtFim.FormattedText)
        ' Starts at -1 so the first MakeNoHdr call yields index 0; after the loop PtrQst is the
        ' last row index, or still -1 when no rows came back.
        PtrQst = -1
        ' T_Tab is shared and reset here for each group, so it only holds the rows of the group
        ' being tabulated.
        ReDim T_TRN.T_Tab(0)
        ' This first pass reads every row before any question is written, which leaves oFchInd
        ' free for sGravaQuestao to run its own text-answer queries.
        Do While oFchInd.Retorno = 0
            MakeNoHdr(PtrQst)
            With T_TRN.T_Tab(PtrQst)
                .CdQst = oFchInd.CodQuestao
                .TpQst = oFchInd.TipoQuestao
                .TipoResposta = oFchInd.TipoResposta
                .Cols = oFchInd.NroColunas
                .ColResp = oFchInd.ColunaResposta
                .TotResp = oFchInd.SomaRespostas
            End With
            oFchInd.LeProximoTab()
        Loop

        ' -1 marks that no question has started; the pending question is flushed when the code
        ' changes and once more after the loop. A question whose rows were not adjacent would be
        ' written twice with separate counts.
        iQstAtual = -1
        For Ult = 0 To PtrQst
            If T_TRN.T_Tab(Ult).CdQst <> iQstAtual Then
                If iQstAtual <> -1 Then sGravaQuestao(pPai, iPtrQst, iQst, vCols, iQtdFichas, iFilProc, iLotProc, iNroQstAnt, iCont)
                ' iQst starts at 0, so questions are numbered 1, 2, … within this group; iPtrQst
                ' is one-based, which is why sGravaQuestao reads row pPtr - 1.
                iQst = iQst + 1
                iQstAtual = T_TRN.T_Tab(Ult).CdQst
                iPtrQst = Ult + 1
                ' Columns 1 to Cols hold the answer titles of the question type and Cols + 1 is N/R.
                ReDim vCols(T_TRN.T_Tab(Ult).Cols + 1)
                iDimCol = T_TRN.T_Tab(Ult).Cols + 1
                vCols(iDimCol).Titulo = "N/R"
                oQstTit.TipoQuestao = T_TRN.T_Tab(Ult).TpQst
                oQstTit.TotalSet = True
                ' Titles come from the question type and are placed by NroOrdem: with Cols 4,
                ' vCols(1) to vCols(4) take titles, N/R is vCols(5) and vCols(0) is never shown.
                oQstTit.MontaSet()
                Do While oQstTit.Retorno = 0
                    vCols(oQstTit.NroOrdem).NroCol = oQstTit.NroOrdem
                    vCols(oQstTit.NroOrdem).Titulo = oQstTit.TituloColuna
                    oQstTit.LeProximo()
                Loop
            End If
            ' The share is taken over all forms of the period.
            If T_TRN.T_Tab(Ult).ColResp Then
                ' A numbered column takes one row's total. Example: 10 answers in column 2 out of
                ' 40 forms give 10 * 100 / 40 = 25.
                vCols(T_TRN.T_Tab(Ult).ColResp).FrqResp = T_TRN.T_Tab(Ult).TotResp
                vCols(T_TRN.T_Tab(Ult).ColResp).Percent = (T_TRN.T_Tab(Ult).TotResp * 100) / iQtdFichas
            Else
                ' Every row with column 0 adds to N/R, and the share is recomputed from the
                ' running sum; totals 3 and 2 with 40 forms give 5 and 12.5.
                vCols(iDimCol).FrqResp += T_TRN.T_Tab(Ult).TotResp
                vCols(iDimCol).Percent = (vCols(iDimCol).FrqResp * 100) / iQtdFichas
            End If
        Next Ult
        ' Writes the last question, which no later change of code would flush.
        If iQstAtual <> -1 Then sGravaQuestao(pPai, iPtrQst, iQst, vCols, iQtdFichas, iFilProc, iLotProc, iNroQstAnt, iCont)
    End Sub

    ''' <summary>
    ''' Adds question pQst, whose first T_Tab row is pPtr - 1, under pPai with its answers and writes
    ''' them to oTabImp: the columns of vCols for a choice question, each answer for a text one.
    ''' </summary>
    Private Sub sGravaQuestao(ByVal pPai As String, ByVal pPtr As Short, ByVal pQst As Short, ByVal vCols() As TD_TabRespostas, ByVal pQtdFichas As Short,
                              ByVal iFilProc As Short, ByVal iLotProc As String, ByRef iNroQstAnt As Short, ByRef iCont As Short)
        Dim No As VBLibrary.VB6Node
        Dim lpi As Short
        ' Keys look like "RootQ1" or "G0Q3"; answer nodes append "C" plus the column or "T" plus a
        ' running count.
        Dim lsChave As String = pPai & "Q" & pQst
        Dim iCdQst As Short = T_TRN.T_Tab(pPtr - 1).CdQst

        oQst.CodQuestao = iCdQst
        oQst.TotalSet = False
        oQst.MontaSet()
        No = TVQuestoes.Nodes.Add(pPai, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, lsChave, oQst.texto & oQst.texto1, 0, 0)
        ' A numeric Tag marks a question node; TVQuestoes_NodeClick acts only on tags starting
        ' with "#", so clicking a question does nothing.
        No.Tag = iCdQst
        No.Image = 11
        No.Expanded = True
        ' TipoResposta 0 means a choice question, judged from the question's first row.
        If T_TRN.T_Tab(pPtr - 1).TipoResposta = 0 Then
            ' Runs from 1 to Cols + 1, so N/R comes last; each print row is written before its
            ' node. Example label: 10 answers at 25% read "10 - 25.00 - " followed by the title.
            For lpi = 1 To UBound6(vCols, 1)
                GravaImgImpressao(pPtr, pQst, vCols, lpi, pQtdFichas, iCdQst, iNroQstAnt, iCont, iFilProc, iLotProc)
                No = TVQuestoes.Nodes.Add(lsChave, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, lsChave & "C" & lpi, vCols(lpi).FrqResp & " - " & Format6(vCols(lpi).Percent, "##0.00", 0, 0) & " - " & vCols(lpi).Titulo, 0, 0)
                No.Image = 17
            Next lpi
        Else
            With oFchInd
                .CodQuestao = iCdQst
                .TotalSet = False
                ' Reuses oFchInd with this question's code and the same dates; each returned
                ' person gets one print row and one child node.
                .BuscaRespTextuais(txeDtInicio.FormattedText, txeDtFim.FormattedText)
                lpi = 0
                Do While .Retorno = 0
                    GravaImgImpressao(pPtr, pQst, vCols, 1, pQtdFichas, iCdQst, iNroQstAnt, iCont, iFilProc, iLotProc)
                    lpi = lpi + 1
                    No = TVQuestoes.Nodes.Add(lsChave, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, lsChave & "T" & lpi, .Matricula & " - " & .NomeColaborador, 0, 0)
                    ' Example: "#12%345" for question 12 and person 345; TVQuestoes_NodeClick
                    ' parses it back.
                    No.Tag = "#" & iCdQst & "%" & .CodPessoa
                    No.Image = 11
                    .LeProximaResp()
                Loop
                ' Puts TotalSet back to True, the value cmdTabula_Click set for the tabulation
                ' queries.
                .TotalSet = True
            End With
        End If
    End Sub

    Private Sub cmdPlist_Click(ByRef Index As Short)

    End Sub

    ''' <summary>
    ''' Sets up PL1 for lotação (0), form (1) or course (2); Indice tells PL1_Change which field to
    ''' fill, and the busy pointer set here is reset in PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Me.MousePointer = ProcExecutg

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            Case 0
                'Seleção de lotação específica

                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstEstatica
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"

                ' Offers only enabled lotações of company P_EmpLotac.
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & CR77Lib.P_EmpLotac & "' AND lotHabilitado=0"


                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 1
                'Seleção de Ficha

                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstEstatica
                PL1.Titulo = "Fichas de Entrevista de Eficácia"
                PL1.Campo1 = "efhCodFicha"
                PL1.Campo2 = "efhDenominacao"

                ' Offers forms whose enabled flag is 0 or null.
                PL1.Sql = "TRN_AVALEFIC_FICHAHDR WHERE  (efhHabilitado = 0 OR efhHabilitado Is Null)"

                PL1.SqlOrdCod = "ORDER BY efhCodFicha ASC"
                PL1.SqlOrdAlfa = "ORDER BY efhDenominacao ASC"
            Case 2
                'CODIGO DO CURSO
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstEstatica
                PL1.Titulo = "Cursos"

                PL1.Campo1 = "crsCodCurso"
                PL1.Campo2 = "crsTituloCurso"

                ' Offers courses of company P_EmpCurso whose enabled flag is 0 or null.
                PL1.Sql = "TRN_CURSO WHERE crsCodEmpresa='" & CR77Lib.P_EmpCurso & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"

                PL1.SqlOrdCod = "ORDER BY crsCodCurso ASC"
                PL1.SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"


        End Select

        PL1.Ativa()
    End Sub

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        'Marca todas as opções da Tabela de Tipos de Pessoa

        Dim i As Short

        For i = 0 To lstTpPes.ListCount - 1 Step 1
            lstTpPes.Selected(i) = True
        Next i
    End Sub

    ''' <summary>
    ''' Advances PtrHdr and grows T_Tab to fit, keeping earlier rows; index 0 is not grown because
    ''' the caller's ReDim T_Tab(0) already made it, so that ReDim must come before the first call
    ''' with -1.
    ''' </summary>
    Private Sub MakeNoHdr(ByRef PtrHdr As Short)
        'Cria um novo nó de cabeçalho
        PtrHdr = PtrHdr + 1
        If PtrHdr > 0 Then
            'Cria novo nó
            ReDim Preserve T_TRN.T_Tab(PtrHdr)
        End If
        T_TRN.T_Tab(PtrHdr).Ender = -1
    End Sub

    ''' <summary>
    ''' Writes one print row for question number NroQst; sGravaQuestao passes the form count as
    ''' NroResp and the question code as QstAnt. The station number ties the row to sImprime's
    ''' selection.
    ''' </summary>
    Private Sub GravaImgImpressao _
    (ByVal Ptr As Short, ByVal NroQst As Short, ByVal vCols() As TD_TabRespostas, _
    ByVal i As Short, ByVal NroResp As Short, ByVal QstAnt As Short, _
    ByRef iNroQstAnt As Short, ByRef iCont As Short, ByRef iFilProc As Short, _
    ByRef iLotProc As String)
        'Grava imagem no relatório longo
        With oTabImp
            .NroEstacao = HSIS.NroEstacao
            .CodEmpresa = HSIS.CodEmpresa
            .CodRelatorio = "ENTRDESL"

            Select Case True
                ' Select Case True takes the first option that is set: company (1) with branch 0,
                ' branch (2) with iFilProc, otherwise lotação (3) with branch and lotação.
                Case opRes.Item(0).Value
                    'Quebra por Empresa
                    .TipoQuebraRelatorio = 1
                    .NroFilial = 0
                    .CodLotacao = "XXXXXXXXXXXXXXXXX"
                Case opRes.Item(1).Value
                    'Quebra por Filial
                    .TipoQuebraRelatorio = 2
                    .NroFilial = iFilProc
                    .CodLotacao = "XXXXXXXXXXXXXXXXX"
                Case Else
                    'Quebra por Lotação
                    .TipoQuebraRelatorio = 3
                    .NroFilial = iFilProc
                    .CodLotacao = iLotProc
            End Select

            .TipoQuebraLotacao = 0
            .CodPessoa = 0
            .Competencia = 0

            .Tipo = T_TRN.T_Tab(Ptr - 1).TipoResposta

            .NroQuestao = NroQst

            ' Decided from the question's first T_Tab row, as in sGravaQuestao; NroCol is only
            ' filled from oQstTit titles, so the N/R column keeps NroCol 0.
            If T_TRN.T_Tab(Ptr - 1).TipoResposta = 0 Then
                'Questão tipo TAB

                .NroColunaResp = vCols(i).NroCol
                .CodQuestao = QstAnt

                .TituloColuna = vCols(i).Titulo
                .FreqResposta = vCols(i).FrqResp
                .Percentual = vCols(i).Percent

                .TotalRespostas = NroResp
                .TextoResposta1 = ""
                .TextoResposta2 = ""
                .TextoResposta3 = ""
                .TextoResposta4 = ""
                .TextoResposta5 = ""
                .TextoResposta6 = ""

                ' iNroQstAnt and iCont belong to the current sTabulaGrupo call, so NroOrdem runs
                ' 1, 2, … over a question's columns and restarts with the next question.
                If .NroQuestao <> iNroQstAnt Then
                    'Reinicia a numeração das colunas
                    iCont = 0
                    iNroQstAnt = .NroQuestao
                End If
                iCont = iCont + 1
                .NroOrdem = iCont

            Else
                'Questão tipo Text Livre

                .NroColunaResp = 1
                ' Person and text parts come from the row oFchInd currently holds in
                ' sGravaQuestao's loop, so this call must come before LeProximaResp.
                .CodPessoa = oFchInd.CodPessoa

                .CodQuestao = QstAnt

                .TituloColuna = ""
                .FreqResposta = 0
                .Percentual = 0
                .TotalRespostas = 0

                .TextoResposta1 = oFchInd.TextoResposta1
                .TextoResposta2 = oFchInd.TextoResposta2
                .TextoResposta3 = oFchInd.TextoResposta3
                .TextoResposta4 = oFchInd.TextoResposta4
                .TextoResposta5 = oFchInd.TextoResposta5
                .TextoResposta6 = oFchInd.TextoResposta6

                .NroOrdem = 0

            End If
            .Inclui()

        End With
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_CRTBAR1_Click

        ' SAI closes the form and IMPRIME prints; any other key does nothing.
        Select Case button.Key
            Case "SAI"
                Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
        Exit Sub

Err_CRTBAR1_Click:
        CR77Lib.oErr.CR_ExibeErros((Err.Number), (Err.Description), 16, "Operação", CR77Lib.CR_SHORT_ZERO)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        ' Replaces the instance created with the field and sets its preview size from the caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        ' Raised on load and lowered in Form_Unload, so each open form counts once.
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1
        'Define o posicionamento do Form na tela

        Me.Top = 45
        Me.Left = 45
        'CARREGA NOME DA EMPRESA
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0000002")

        lblFicha.Caption = ""

        ' Each data object gets its connection and database class here, before any button can
        ' query through it.
        sCarregaTpPess(lstTpPes)
        oFchInd.BD = HSIS.BDConexao
        oFchInd.TipoBanco = HSIS.BDClasse

        oQstTit.BD = HSIS.BDConexao
        oQstTit.TipoBanco = HSIS.BDClasse

        oQst.BD = HSIS.BDConexao
        oQst.TipoBanco = HSIS.BDClasse

        oTabImp.BD = HSIS.BDConexao
        oTabImp.TipoBanco = HSIS.BDClasse
        ' Starts in employee mode with company scope.
        opCand.Item(0).Value = True
        CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)


        optOpc.Item(0).Value = True
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so that the counter is still lowered if releasing the report fails.
        On Error Resume Next

        Report1 = Nothing

        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
    End Sub

    ''' <summary>
    ''' Disables tabulation and the toolbar button, and empties the dates and the tree.
    ''' </summary>
    Private Sub sLimpaTela()
        'Limpar tela para evitar impressão errada
        cmdTabula.Enabled = False
        CRTBAR1.CR_SetBotao(ENABLE_BTN, CR_BOT_BLOQ)
        ' The mask is dropped before the text is emptied and put back afterwards, so each date box
        ' ends empty with the ##/##/#### mask.
        Me.txeDtInicio.Mask = ""
        txeDtInicio.Text = ""
        Me.txeDtFim.Mask = ""
        Me.txeDtFim.Text = ""
        Me.txeDtInicio.Mask = "##/##/####"
        Me.txeDtFim.Mask = "##/##/####"
        Me.TVQuestoes.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Both branches clear this station's print rows and the tree, so printing after a switch shows
    ''' nothing until a new tabulation.
    ''' </summary>
    Private Sub opCand_Click(ByRef Index As Short)
        If opCand.Item(0).Value = True Then
            ' Exibe tabulação de colaboradores
            iCandidato = 0
            opRes(2).Enabled = True
            opRes(0).Enabled = True
            optOpc(2).Enabled = True
            optOpc.Item(0).Value = True
            cmdPlst(0).Enabled = True
            oTabImp.NroEstacao = HSIS.NroEstacao
            oTabImp.Exclui()
            Me.TVQuestoes.Nodes.Clear()
            Me.chkIncluiDesligados.Enabled = True
        Else
            ' Exibe tabulação de candidatos
            iCandidato = 1
            ' Candidates are held to company scope and break, with no lotação choice and the
            ' dismissed option unticked and disabled.
            optOpc.Item(0).Value = True
            opRes.Item(0).Value = True
            opRes.Item(2).Enabled = False
            optOpc.Item(2).Enabled = False
            txNomeLotacao.Text = ""
            cmdPlst.Item(0).Enabled = False
            frSelecao.Caption = "Intervalo de Data de Registro"
            oTabImp.NroEstacao = HSIS.NroEstacao
            oTabImp.Exclui()
            Me.TVQuestoes.Nodes.Clear()
            chkIncluiDesligados.Value = 0
            chkIncluiDesligados.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Scope bounds the break: company scope allows any break and selects company, branch scope
    ''' drops the company break and selects branch, lotação scope leaves only the lotação break.
    ''' </summary>
    Private Sub optOpc_Click(ByRef Index As Short)
        If Index = 0 Then
            ' Quebra de observação por empresa
            opRes.Item(2).Enabled = True
            opRes.Item(1).Enabled = True
            opRes.Item(0).Enabled = True
            opRes.Item(0).Value = True
        End If
        If Index = 1 Then
            ' Quebra de observação por filial
            opRes.Item(2).Enabled = True
            opRes.Item(1).Enabled = True
            opRes.Item(0).Enabled = False
            opRes.Item(1).Value = True
        End If
        If Index = 2 Then
            ' Quebra de observação por Lotação
            opRes.Item(2).Enabled = True
            opRes.Item(1).Enabled = False
            opRes.Item(2).Value = True
            opRes.Item(0).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Status False means the picklist failed to open, and only the pointer is reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        'Recebe retorno do Picklist

        If Status = False Then
            'Erro ao ativar picklist
            Me.MousePointer = ProcNormal
            Exit Sub
        End If

        Select Case Indice
            Case 0
                ' Picking a lotação also switches the scope to lotação.
                sLotac = PL1.Retorno1
                Me.txNomeLotacao.Text = PL1.Retorno2
                optOpc.Item(2).Enabled = True
                optOpc.Item(2).Value = True
            Case 1
                txCodFicha.Text = PL1.Retorno1
                lblFicha.Caption = PL1.Retorno2

            Case 2
                txCodCurso.Text = PL1.Retorno1
                ' The course code is also stored in T_TRN.T_evpCodCurso.
                T_TRN.T_evpCodCurso = txCodCurso.Text
                lblCurso.Caption = PL1.Retorno2

        End Select

        Me.MousePointer = ProcNormal
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        'Padrao para tratamento de erros ao criar Picklists

        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = ProcNormal

    End Sub

    ''' <summary>
    ''' Shows the full text of a free-text answer; only nodes tagged "#question%person" start a
    ''' lookup, and any other click just clears the box.
    ''' </summary>
    Private Sub TVQuestoes_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVQuestoes.NodeClick

        Dim CodPessoa As Integer = 0
        Dim CodQuestao As Short


        'Apresenta a resposta completa nas questões de texto livre
        txValorL.Text = ""

        If Node.Parent Is Nothing Then
            Exit Sub
        Else
            If Strings.Left(Node.Tag, 1) = "#" Then
                ' Example: in "#12%345" the "%" is at 4, so Mid from 2 with length 2 gives 12 and
                ' Mid from 5 gives 345.
                CodQuestao = CShort(Mid(Node.Tag, 2, InStr(Node.Tag, "%") - 2))
                CodPessoa = CInt(Mid(Node.Tag, InStr(Node.Tag, "%") + 1))
                oFchInd.CodEmpresa = HSIS.CodEmpresa
                oFchInd.CodQuestao = CodQuestao
                oFchInd.CodPessoa = CodPessoa
                oFchInd.TotalSet = False
                ' TipoBusca 9 with person and question set fetches that one answer, using the
                ' dates in the boxes at click time, which may differ from those of the tabulation.
                oFchInd.TipoBusca = 9
                oFchInd.BuscaRespTextuais(Me.txeDtInicio.FormattedText, Me.txeDtFim.FormattedText)
                If oFchInd.Retorno() = 0 Then
                    ' The answer is stored in six parts, joined back in order.
                    txValorL.Text = oFchInd.TextoResposta1 & oFchInd.TextoResposta2 & oFchInd.TextoResposta3 & oFchInd.TextoResposta4 & oFchInd.TextoResposta5 & oFchInd.TextoResposta6
                End If
            End If
        End If
    End Sub

    Private Sub txeDtFim_Change() Handles txeDtFim.Change
        ' Tabulation stays enabled only while both dates are valid; the same test runs when either
        ' box changes.
        If IsDate6(txeDtInicio.Text) And IsDate6(txeDtFim.Text) Then
            Me.cmdTabula.Enabled = True
        Else
            Me.cmdTabula.Enabled = False
            CRTBAR1.CR_SetBotao(ENABLE_BTN, CR_BOT_BLOQ)
        End If
    End Sub

    Private Sub txeDtFim_GotFocus() Handles txeDtFim.GotFocus
        'Ajusta clipping da caixa de edição
        Me.txeDtFim.SelStart = 0
        Me.txeDtFim.SelLength = Len6(Me.txeDtFim.Text)
    End Sub

    Private Sub txeDtInicio_Change() Handles txeDtInicio.Change
        If IsDate6(txeDtInicio.Text) And IsDate6(txeDtFim.Text) Then
            Me.cmdTabula.Enabled = True
        Else
            Me.cmdTabula.Enabled = False
            CRTBAR1.CR_SetBotao(ENABLE_BTN, CR_BOT_BLOQ)
        End If
    End Sub

    Private Sub txeDtInicio_GotFocus() Handles txeDtInicio.GotFocus
        'Ajusta clipping da caixa de edição

        Me.txeDtInicio.SelStart = 0
        Me.txeDtInicio.SelLength = Len6((Me.txeDtInicio.Text))
    End Sub

End Class
