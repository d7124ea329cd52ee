' Lets the user pick a course and a date range, tabulates the reaction-evaluation answers recorded
' for that course in the period, and prints the result through a Crystal report. Choosing or
' typing a course clears the dates and results, valid dates in both fields enable tabulation, and
' a completed tabulation enables printing and the comments window. Tabulation reads rows through
' oFchInd into the shared T_TRN.T_Tab array. It then walks that array to build the question tree
' with a frequency and percentage for each answer column, writing each displayed line through
' GravaImgImpressao to oTabImp. The course code and dates reach other forms through shared T_TRN
' fields.
Partial Friend Class f76ARFichaTabulacao
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Form_Load replaces this with a fresh instance and Form_Unload releases it. sImprime resets
    ''' the subreport target and the subreport list before each print, so earlier runs leave nothing
    ''' behind.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    Dim oFchInd As New oARFichaIndiv
    Dim oQstTit As New oARTituloColuna
    Dim oQst As New oARQuestoes
    ''' <summary>
    ''' Receives one row for each tree line through GravaImgImpressao. Its Exclui call at the start
    ''' of each tabulation removes the rows written by the previous run.
    ''' </summary>
    Dim oTabImp As New oARTabulaImp

    Private Sub cmdComentarios_Click() Handles cmdComentarios.Click
        ' The comments form reads the course and period from the shared T_TRN fields rather than
        ' from parameters, so they must be set before Show. Show(1) opens it modally, so this form
        ' waits until it closes.
        On Error Resume Next
        T_TRN.T_arcCodCurso = txCodCurso.Text
        T_TRN.T_arcDtInicio = txeDtInicio.Text
        T_TRN.T_arcDtFim = txeDtFim.Text
        T_TRN.T_tabModoTabular = 0
        fARTabComents.Show(1, Nothing)
    End Sub

    ''' <summary>
    ''' Validates the input, then configures Report1: header formulas, the report file, a
    ''' "comentarios" subreport and a selection formula on each subreport except "logo". It then
    ''' runs the report with Action(1). Any runtime error jumps to Trata_Erro, which reports it and
    ''' resumes at Erro_Imprime so the hourglass is restored.
    ''' </summary>
    Private Sub sImprime()

        On Error GoTo Trata_Erro

        Dim SubRep As Short
        Dim NomeSubRel As String = ""
        Dim strSeleS As String = ""
        Dim PeriodoDe As Object = Nothing
        Dim PeriodoAte As Object = Nothing

        'checar se o curso foi digitado
        If VBLibrary.VB6Methods.Len6(txCodCurso.Text) = 0 Then
            ' These checks exit before the hourglass is set, so no pointer reset is needed on
            ' these paths.
            CR77Lib.oErr.CR_Msg(407, 64, "Crítica")
            cmdPlist(0).SetFocus()
            Exit Sub
        End If

        If Not VBLibrary.VB6Methods.IsDate6(txeDtInicio.Text) Then
            CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeDtInicio.SetFocus()
            Exit Sub
        End If

        If Not VBLibrary.VB6Methods.IsDate6(txeDtFim.Text) Then
            CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeDtFim.SetFocus()
            Exit Sub
        End If

        ' Kept as Object so that Year, Month and Day below convert the already validated text into
        ' its date parts.
        PeriodoDe = txeDtInicio.Text
        PeriodoAte = txeDtFim.Text

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        '-------------------------------------
        'INICIALIZACAO DO CRYSTAL
        '-------------------------------------

        Report1.SubreportToChange = ""
        Report1.ClearSubRelatorios()
        ' LogOnServer is called here for the main report and again inside the loop, once for each
        ' subreport after it is selected.
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        '--> 1. Dados do header da primeira pagina
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("PeriodoInic= '" & PeriodoDe & "'", 1)
        Report1.SetFormula("PeriodoFim= '" & PeriodoAte & "'", 2)
        ' Printing is only enabled after a tabulation, so this carries the form count from that
        ' run.
        Report1.SetFormula("TotResp= '" & lblTotResp.Caption & "'", 3)
        Report1.SetFormula("Curso= '" & Replace(txCodCurso.Text & " - " & lblCurso.Caption, "'", "''") & "'", 4)


        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rttbre", False, 0)

        '-------------------------------------
        'SUBREPORT: COMENTARIOS
        '-------------------------------------
        Dim objSubRep As New CRRelMgr80.CRSubRelatorio
        ' Limits events to the current company, the typed course and a start date within the
        ' inclusive range. The range is built as Date(year, month, day) from the date parts, so it
        ' does not depend on how the fields format their text.
        strSeleS = "{TRN_EVENTO.eveCodEmpresa} = '" & CR77Lib.P_EmpCurso & "'"
        strSeleS = strSeleS & " AND {TRN_EVENTO.eveCodCurso} = '" & Replace(txCodCurso.Text, "'", "''") & "'"
        strSeleS = strSeleS & " AND {TRN_EVENTO.eveDataInicio} in Date(" & Year(PeriodoDe) & "," & Month(PeriodoDe) & "," & Day(PeriodoDe) & ") to  Date(" & Year(PeriodoAte) & "," & Month(PeriodoAte) & "," & Day(PeriodoAte) & ")"
        objSubRep.SeletionFormula = strSeleS
        objSubRep.Nome = "comentarios"
        Report1.AddSubRelatorio(objSubRep)

        'checar o numero de sub-relatorios
        For SubRep = 0 To Report1.GetNSubreports() - 1
            'checar se eh o sub-relatorio q queremos
            NomeSubRel = Report1.GetNthSubreportName(SubRep)
            ' Walks every subreport in the file, not just the one added above. SubreportToChange
            ' makes the following LogOnServer and SelectionFormula apply to that subreport.
            Report1.SubreportToChange = NomeSubRel

            'inicializar o sub-relatorio em questao
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

            ' The "logo" subreport keeps its own selection. Every other subreport gets the same
            ' course and period filter as the comentarios entry.
            If NomeSubRel <> "logo" Then
                strSeleS = "{TRN_EVENTO.eveCodEmpresa} = '" & CR77Lib.P_EmpCurso & "'"
                strSeleS = strSeleS & " AND {TRN_EVENTO.eveCodCurso} = '" & Replace(txCodCurso.Text, "'", "''") & "'"
                strSeleS = strSeleS & " AND {TRN_EVENTO.eveDataInicio} in Date(" & Year(PeriodoDe) & "," & Month(PeriodoDe) & "," & Day(PeriodoDe) & ") to  Date(" & Year(PeriodoAte) & "," & Month(PeriodoAte) & "," & Day(PeriodoAte) & ")"
                Report1.SelectionFormula = strSeleS

            End If
        Next

        ' Action(1) runs the report. A False result comes with the library's own error code and
        ' message, which are shown here instead of raising an error.
        If Not Report1.Action(1) Then
            CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

' Reached both by the normal flow and through Resume from the handler, so the pointer is always
' restored.
Erro_Imprime:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Erro_Imprime
    End Sub


    Private Sub cmdOK_Click()
        ' Unloading runs Form_Unload, which releases Report1 and lowers the shared generation
        ' counter.
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' Configures the shared picklist PL1 for the list chosen by Index and opens it. Index is
    ''' stored in Indice so that PL1_Change knows which list returned. The hourglass set here is
    ''' reset in PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        Dim strSql As String = ""

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            .Tipo = CRPLst80.crEnumTipoPickList.Pk1TpTabela
            .Indice = Index

            Select Case Index
                Case 0 'cursos
                    .Titulo = "Cursos"
                    .Campo1 = "crsCodCurso"
                    .Campo2 = "crsTituloCurso"
                    ' Lists only courses of the current company whose crsHabilitado is 0 or null.
                    .Sql = "TRN_CURSO WHERE crsCodEmpresa='" & CR77Lib.P_EmpCurso & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
                    .SqlOrdCod = "ORDER BY crsCodCurso ASC"
                    .SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"
                Case 1 'eventos
                    .Titulo = "Eventos"
                    .Campo1 = "eveCodEvento"
                    .Campo2 = "eveTituloEvento"
                    ' Events are limited to the company and to the course currently typed in
                    ' txCodCurso, with any quotes doubled.
                    strSql = "TRN_EVENTO WHERE eveCodEmpresa='" & CR77Lib.P_EmpCurso & "'"
                    strSql = strSql & " AND eveCodCurso='" & Replace(txCodCurso.Text, "'", "''") & "'"
                    .Sql = strSql
                    .SqlOrdCod = "ORDER BY eveCodEvento ASC"
                    .SqlOrdAlfa = "ORDER BY eveTituloEvento ASC"
                Case 2 'fichas de avaliacao de reacao
                    .Titulo = "Fichas de Aval. Reação"
                    .Campo1 = "fahCodFicha"
                    .Campo2 = "fahDenominacao"
                    ' No filter here, so every evaluation form header is offered.
                    .Sql = "TRN_AVALREACAO_FICHAHDR"
                    .SqlOrdCod = "ORDER BY fahCodFicha ASC"
                    .SqlOrdAlfa = "ORDER BY fahDenominacao ASC"
            End Select

            .Ativa()
        End With

    End Sub

    ''' <summary>
    ''' Builds the tabulation in three stages. It loads answer totals into T_TRN.T_Tab, walks them
    ''' question by question to fill the tree and the print rows, and then appends the free-text
    ''' answers. Errors go to Trata_Erro, which reports them and jumps to Sai to restore the
    ''' pointer.
    ''' </summary>
    Private Sub cmdTabula_Click() Handles cmdTabula.Click

        Dim Pilha As New Stack(Of Integer)
        Dim iQstAtual As Short
        Dim PtrQst As Short
        Dim Ult As Short
        Dim Ctl As Boolean
        Dim iQst As Short
        Dim vCols() As TD_TabRespostas
        Dim iOrdem As Short
        Dim iQstAnt As Short
        Dim NoFilho As VBLibrary.VB6Node
        Dim lpi As Short
        Dim iDimCol As Short
        Dim txTituloQuestao As String = ""
        Dim iQtdFichas As Short
        Dim iTipo As Short

        If Trim(txCodCurso.Text) = "" Then
            CR77Lib.oErr.CR_Msg(407, 16, "Crítica")
            cmdPlist(0).SetFocus()
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        iOrdem = 0
        iQstAnt = 0

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        lblTotResp.Caption = ""

        ' The tree and the previous print rows are cleared before the new run, so an empty or
        ' failed run shows nothing stale.
        TVQuestoes.Nodes.Clear()

        'apagar as imagens de impressao gerada anteriormente para este usuário
        oTabImp.Exclui()

        With oFchInd
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = txCodCurso.Text
            ' The form count for the period is the divisor of every percentage below, which is why
            ' the branch that follows skips tabulation when it is below 1.
            iQtdFichas = .CalcNroFichas(txeDtInicio.FormattedText, txeDtFim.FormattedText)

            'nao existe a FICHAHDR no periodo escolhido
            If iQtdFichas < 1 Then
                CR77Lib.oErr.CR_Msg(493, 16, "Tabulação")
            Else
                'carrega lblTotResp com a qtd de respostas existentes no periodo escolhido
                lblTotResp.Caption = iQtdFichas
                'carrega as questoes no intervalo existente das fichas no objeto questao
                'todas as respostas serao carregadas, tanto as objetivas quanto as TEXTO
                'As respostas serao carregadas por qstHdr/qstDtl
                .BuscaDadosTabulacao(txeDtInicio.FormattedText, txeDtFim.FormattedText)
                ' PtrQst starts at -1 so that the first MakeNoHdr moves it to 0, the slot created
                ' by the ReDim below. Ult holds the previous slot.
                PtrQst = -1
                Ult = 0
                ReDim T_TRN.T_Tab(0)
                ' Each row read is one answer-column total for a question. Consecutive rows of the
                ' same question are chained: the previous slot's Ender points to the new slot, and
                ' MakeNoHdr gives the new slot Ender -1. Example: codes 7, 7, 9 give Ender values
                ' 1, -1, -1.
                While oFchInd.Retorno = 0
                    Call MakeNoHdr(PtrQst)
                    With oFchInd
                        T_TRN.T_Tab(PtrQst).CdQst = .CodQuestao 'codg q
                        T_TRN.T_Tab(PtrQst).TpQst = .TipoQuestao 'tipo q
                        T_TRN.T_Tab(PtrQst).Cols = .NroColunas 'qtde colunas q
                        T_TRN.T_Tab(PtrQst).ColResp = .ColunaResposta 'col resp
                        T_TRN.T_Tab(PtrQst).TotResp = .SomaRespostas
                        If .CodQuestao = iQstAtual Then
                            T_TRN.T_Tab(Ult).Ender = PtrQst      'no pai
                        Else
                            iQstAtual = .CodQuestao
                        End If
                    End With
                    Ult = PtrQst
                    ' LeProximoTab advances and sets Retorno, and any non-zero value ends the
                    ' loop.
                    oFchInd.LeProximoTab()
                End While

                ' Setting iQstAtual to -1 makes the first row start a new question. Ctl True means
                ' there is no previous question to flush yet.
                iQstAtual = -1
                iQst = 0 'contador de questoes
                iTipo = 0
                txTituloQuestao = ""
                Ctl = True

                With TVQuestoes
                    .Nodes.Clear()
                    .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusText
                    .Indentation = 2

                    .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
                    .ImageList = MDITrein.ImageList1
                    NoFilho = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Questões Tabuladas", 0, 0)
                    NoFilho.Image = 24
                    NoFilho.Expanded = True
                End With

                ' A question ends when the code differs from the previous row, so rows of one
                ' question are counted together only when they arrive consecutively.
                For Ult = 0 To VBLibrary.VB6ArrayMethods.UBound6(T_TRN.T_Tab, 1)
                    If iQstAtual <> T_TRN.T_Tab(Ult).CdQst Then
                        If Not Ctl Then
                            ' Flushes the previous question's columns from index 1 to the upper
                            ' bound, so slot 0 is skipped and the N/R slot comes last. iQstAtual
                            ' still holds the previous question's code here because it is updated
                            ' only after this flush.
                            For lpi = 1 To VBLibrary.VB6ArrayMethods.UBound6(vCols, 1)

                                Call GravaImgImpressao(iTipo, iQst, vCols, lpi, iQtdFichas, iQstAtual, iQstAnt, iOrdem, txTituloQuestao)

                                ' The key joins the question number, the trimmed title and Ult+lpi
                                ' to keep it unique in the tree. The text right-aligns the
                                ' percentage in six characters: 5 formats as "5.00" under "##0.00"
                                ' and gets two leading spaces.
                                NoFilho = TVQuestoes.Nodes.Add("F" & iQst, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & iQst & Trim(vCols(lpi).Titulo) & (Ult + lpi), vCols(lpi).FrqResp & " - " & Space(6 - VBLibrary.VB6Methods.Len6(VBLibrary.VB6Methods.Format6(vCols(lpi).Percent, "##0.00", 0, 0))) & VBLibrary.VB6Methods.Format6(vCols(lpi).Percent, "##0.00", 0, 0) & "  - " & vCols(lpi).Titulo, 0, 0)
                                NoFilho.Tag = Trim(vCols(lpi).Titulo)
                                NoFilho.Image = 17
                                NoFilho.Expanded = True
                            Next
                        End If

                        iQst = iQst + 1
                        oQst.CodQuestao = T_TRN.T_Tab(Ult).CdQst 'questao
                        oQst.TotalSet = False
                        ' MontaSet loads the question whose code was just set. Its Texto and
                        ' Texto1 together form the node caption.
                        oQst.MontaSet()

                        NoFilho = TVQuestoes.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & iQst, oQst.Texto & oQst.Texto1, 0, 0)
                        NoFilho.Tag = oQst.CodQuestao
                        NoFilho.Image = 11
                        NoFilho.Expanded = True

                        iQstAtual = T_TRN.T_Tab(Ult).CdQst
                        Ctl = False

                        ' Slots 1 to Cols hold the answer columns, and slot Cols+1 collects rows
                        ' without an answer column (N/R). For Cols = 4 the array is 0..5 and N/R
                        ' is slot 5. ReDim also resets the previous question's values.
                        ReDim vCols(T_TRN.T_Tab(Ult).Cols + 1) 'aloca matriz para as colunas
                        iDimCol = T_TRN.T_Tab(Ult).Cols + 1 'indice da coluna N/R

                        ' Titles are padded to 80 characters, and Trim removes the padding
                        ' wherever they build keys and tags.
                        vCols(iDimCol).Titulo = "N/R".PadRight(80)
                        vCols(iDimCol).FrqResp = 0
                        vCols(iDimCol).Percent = 0

                        ' Column titles come from the question type, and each is stored at its
                        ' NroOrdem. A column without a title row keeps the empty defaults from the
                        ' ReDim.
                        oQstTit.TipoQuestao = T_TRN.T_Tab(Ult).TpQst
                        oQstTit.TotalSet = True
                        oQstTit.MontaSet()

                        lpi = 1
                        While oQstTit.Retorno = 0
                            vCols(oQstTit.NroOrdem).NroCol = oQstTit.NroOrdem
                            vCols(oQstTit.NroOrdem).Titulo = oQstTit.TituloColuna.PadRight(80)
                            vCols(oQstTit.NroOrdem).FrqResp = 0
                            vCols(oQstTit.NroOrdem).Percent = 0
                            lpi = lpi + 1
                            oQstTit.LeProximo()
                        End While
                    End If

                    'a questao pode nao ter resposta
                    If T_TRN.T_Tab(Ult).ColResp Then
                        vCols(T_TRN.T_Tab(Ult).ColResp).FrqResp = T_TRN.T_Tab(Ult).TotResp
                        vCols(T_TRN.T_Tab(Ult).ColResp).Percent = (T_TRN.T_Tab(Ult).TotResp * 100) / iQtdFichas
                    Else
                        vCols(iDimCol).FrqResp += T_TRN.T_Tab(Ult).TotResp
                        vCols(iDimCol).Percent = (vCols(iDimCol).FrqResp * 100) / iQtdFichas
                    End If

                Next

                'a ultima questao do loop nao foi gravada
                'pega as ultimas respostas
                For lpi = 1 To VBLibrary.VB6ArrayMethods.UBound6(vCols, 1)

                    ' The loop above flushes a question only when the next one starts, so the last
                    ' question's columns are written here.
                    Call GravaImgImpressao(iTipo, iQst, vCols, lpi, iQtdFichas, iQstAtual, iQstAnt, iOrdem, txTituloQuestao)

                    NoFilho = TVQuestoes.Nodes.Add("F" & iQst, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & iQst & Trim(vCols(lpi).Titulo) & (Ult + lpi), vCols(lpi).FrqResp & " - " & Space(6 - VBLibrary.VB6Methods.Len6(VBLibrary.VB6Methods.Format6(vCols(lpi).Percent, "##0.00", 0, 0))) & VBLibrary.VB6Methods.Format6(vCols(lpi).Percent, "##0.00", 0, 0) & " - " & vCols(lpi).Titulo, 0, 0)
                    NoFilho.Tag = Trim(vCols(lpi).Titulo)
                    NoFilho.Image = 17
                    NoFilho.Expanded = True

                Next

                'inicia a insercao das respostas textuais na tabela de impressao
                NoFilho = TVQuestoes.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "TXT", "Questões Textuais", 0, 0)
                ' Textual answers hang under a separate "TXT" node. iQst restarts at 1 to number
                ' them, and iTipo 1 makes GravaImgImpressao write text rows.
                NoFilho.Tag = "TXT"
                NoFilho.Image = 12
                NoFilho.Expanded = True

                iQst = 1 'contador de respostas textuais
                iTipo = 1

                ' Each textual answer becomes one node ("T1", "T2", ...) and one print row. vCols
                ' and lpi are passed along but are not read for type 1.
                oFchInd.BuscaRespTextuais(txeDtInicio.FormattedText, txeDtFim.FormattedText)
                While oFchInd.Retorno = 0
                    txTituloQuestao = oFchInd.TextoResposta
                    Call GravaImgImpressao(iTipo, iQst, vCols, lpi, iQtdFichas, iQstAtual, iQstAnt, iOrdem, txTituloQuestao)
                    NoFilho = TVQuestoes.Nodes.Add("TXT", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "T" & iQst, iQst & " - " & oFchInd.TextoResposta, 0, 0)
                    NoFilho.Tag = "T" & iQst
                    NoFilho.Image = 11
                    NoFilho.Expanded = True
                    iQst = iQst + 1
                    oFchInd.LeProximaResp()
                End While

            End If
        End With

        ' Reached after the With block, so both the empty-period branch and a completed tabulation
        ' come through here.
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBTN_imprime, CRToolBar80.crEnumTBBotaoStatus.TBBTNIS_normal)
        cmdComentarios.Enabled = True

Sai:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        ' Reports the error, then jumps to Sai to restore the pointer.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Tabulação")
        GoTo Sai

        Resume
    End Sub

    ''' <summary>
    ''' Advances the slot pointer and grows T_TRN.T_Tab to fit it, keeping earlier slots. Slot 0
    ''' comes from the caller's ReDim, so this only adds later slots. Each new slot starts with
    ''' Ender -1, meaning there is no next row.
    ''' </summary>
    Private Sub MakeNoHdr(ByRef PtrHdr As Short)
        PtrHdr = PtrHdr + 1
        If PtrHdr > 0 Then
            ReDim Preserve T_TRN.T_Tab(PtrHdr)
        End If
        T_TRN.T_Tab(PtrHdr).Ender = -1
    End Sub

    ''' <summary>
    ''' Fills oTabImp from either an answer column (Tipo 0) or a text answer (Tipo 1) and inserts
    ''' the row with Inclui. For Tipo 0, iNroQstAnt and iCont live in the caller, so NroOrdem
    ''' restarts at 1 for each new question number. A question with three columns plus N/R gets
    ''' NroOrdem 1 to 4.
    ''' </summary>
    Private Sub GravaImgImpressao(ByVal Tipo As Short, ByVal NroQst As Short, ByVal vCols() As TD_TabRespostas, ByVal i As Short, ByVal NroResp As Short, ByVal QstAnt As Short, ByRef iNroQstAnt As Short, ByRef iCont As Short, ByRef texto As String)

        With oTabImp
            .Tipo = Tipo
            .NroQuestao = NroQst

            If Tipo = 0 Then
                .NroColunaResp = vCols(i).NroCol
                ' QstAnt is the caller's iQstAtual, which is the code of the question being
                ' flushed.
                .CodQuestao = QstAnt
                .TituloColuna = vCols(i).Titulo
                .FreqResposta = vCols(i).FrqResp
                .Percentual = vCols(i).Percent
                .TotalRespostas = NroResp
                .TextoResposta = ""
                If .NroQuestao <> iNroQstAnt Then
                    iCont = 0
                    iNroQstAnt = .NroQuestao
                End If
                iCont += 1
                .NroOrdem = iCont
            Else
                .NroColunaResp = 1 'usado no preview do grid
                ' Text rows take the question code from oFchInd's current record, not from the
                ' arguments.
                .CodQuestao = oFchInd.CodQuestao
                .TituloColuna = ""
                .FreqResposta = 0
                .Percentual = 0
                .TotalRespostas = 0
                .TextoResposta = texto
                .NroOrdem = 0
            End If

            .Inclui()
        End With

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_CRTBAR1_Click

        ' Only the "SAI" and "IMPRIME" keys act. Other keys are ignored.
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select

        Exit Sub

Erro_CRTBAR1_Click:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        ' Report1 is recreated and its preview dimensions are set with the form caption. The
        ' shared I_ProcGeracaoAtivo counter is raised here and lowered in Form_Unload.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1

        Me.Top = 45
        Me.Left = 45
        lblCurso.Caption = ""
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000002")
        ' Each data object receives the login connection and database class here, before any of
        ' them runs a query.
        With oFchInd
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oQstTit
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oQst
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oTabImp
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Resume Next lets the counter be lowered even if releasing Report1 raises an error.
        On Error Resume Next

        Report1 = Nothing

        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
    End Sub

    ''' <summary>
    ''' Only the course list (Indice 0) updates the form. Setting txCodCurso.Text fires
    ''' txCodCurso_Change, which clears lblCurso, so the caption is assigned afterwards to keep it.
    ''' A cancelled selection clears the course.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        On Error Resume Next
        If Status = True Then
            If Indice = 0 Then
                txCodCurso.Text = PL1.Retorno1
                T_TRN.T_evpCodCurso = txCodCurso.Text
                lblCurso.Caption = PL1.Retorno2
            End If
        Else
            If Indice = 0 Then
                txCodCurso.Text = ""
                lblCurso.Caption = ""
            End If
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Shows the picklist error and restores the hourglass set by cmdPlist_Click.
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    Private Sub TreeView1_BeforeLabelEdit(ByRef Cancel As Short)

    End Sub

    Private Sub txCodCurso_Change() Handles txCodCurso.Change
        ' Any change of course discards the dates and the current results.
        sLimpaTela()

    End Sub

    ''' <summary>
    ''' Returns the form to its state before tabulation: tabulate, comments and print are disabled,
    ''' and the dates and results are emptied. Each mask is blanked before its text is emptied and
    ''' restored afterwards.
    ''' </summary>
    Private Sub sLimpaTela()
        cmdTabula.Enabled = False
        cmdComentarios.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBTN_imprime, CRToolBar80.crEnumTBBotaoStatus.TBBTNIS_desabilitado)
        lblCurso.Caption = ""
        txeDtInicio.Mask = ""
        txeDtInicio.Text = ""
        txeDtFim.Mask = ""
        txeDtFim.Text = ""
        txeDtInicio.Mask = "##/##/####"
        txeDtFim.Mask = "##/##/####"
        lblTotResp.Caption = ""
        TVQuestoes.Nodes.Clear()

    End Sub

    Private Sub txCodCurso_KeyPress(ByRef KeyAscii As Short) Handles txCodCurso.KeyPress

        ' Enter (13) looks up the course name. A blank name is treated as not found: a message is
        ' shown and T_evpCodCurso is left unchanged.
        If KeyAscii = 13 Then

            lblCurso.Caption = T_Main.oTRNObj.TRN_fGetNomeCurso(txCodCurso.Text)

            If lblCurso.Caption <> "" Then
                T_TRN.T_evpCodCurso = txCodCurso.Text
            Else
                CR77Lib.oErr.CR_Msg(45, 16, "Seleção")
            End If
        End If
    End Sub

    Private Sub txeDtFim_Change() Handles txeDtFim.Change
        ' Tabulation needs a date in both fields. An invalid date also disables comments and
        ' print, while a valid change leaves them as they were.
        If VBLibrary.VB6Methods.IsDate6(txeDtInicio.Text) And VBLibrary.VB6Methods.IsDate6(txeDtFim.Text) Then
            cmdTabula.Enabled = True
        Else
            cmdTabula.Enabled = False
            cmdComentarios.Enabled = False
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBTN_imprime, CRToolBar80.crEnumTBBotaoStatus.TBBTNIS_desabilitado)
        End If

    End Sub

    Private Sub txeDtFim_GotFocus() Handles txeDtFim.GotFocus
        ' Selecting the whole text on focus lets typing replace the date.
        txeDtFim.SelStart = 0
        txeDtFim.SelLength = VBLibrary.VB6Methods.Len6(txeDtFim.Text)
    End Sub

    Private Sub txeDtInicio_Change() Handles txeDtInicio.Change

        ' Same rule as txeDtFim_Change, so the start and end fields behave identically.
        If VBLibrary.VB6Methods.IsDate6(txeDtInicio.Text) And VBLibrary.VB6Methods.IsDate6(txeDtFim.Text) Then
            cmdTabula.Enabled = True
        Else
            cmdTabula.Enabled = False
            cmdComentarios.Enabled = False
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBTN_imprime, CRToolBar80.crEnumTBBotaoStatus.TBBTNIS_desabilitado)
        End If

    End Sub

    Private Sub txeDtInicio_GotFocus() Handles txeDtInicio.GotFocus
        txeDtInicio.SelStart = 0
        txeDtInicio.SelLength = VBLibrary.VB6Methods.Len6(txeDtInicio.Text)
    End Sub
End Class
