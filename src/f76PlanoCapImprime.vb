' Collects filters for one of six plan reports, chosen through the opRelPlano option array, then
' builds a record-selection formula and named formulas for Report1 and runs it. Form_Load fills
' the company, branch, person-type and priority combos while lfLoading is set. Changing company,
' branch or person type resets the matriculation range. The six picklist buttons open PL1, and
' PL1_Change writes the chosen code and description back into the field for that button's index.
' sImprime validates the ranges and builds the formula from the shared fields sCodEmp,
' sCodAgrupMatr and the range text boxes. It then picks the report file, adjusts subreports and
' calls Action(1).
Imports CRAudit80
Imports CRCfgMgr80
Imports CRCnxMgr80
Imports CRCustom80
Imports CRErro80
Imports CRLib80
Imports CRLicMgr80
Imports CROpcMgr80
Imports CRProg80
Imports CRRegMgr80
Imports CRRelMgr80
Imports CRSql80
Imports CRToolBar80


Partial Class f76PlanoCapImprime
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Report manager reused for every print; it is re-created in Form_Load and released in
    ''' Form_Unload, and sImprime clears its subreports before each run.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Person codes for the start and end matriculation, resolved by the key-press and picklist
    ''' handlers (a negative value means the lookup failed); reset to 0 whenever company, branch or
    ''' person type changes, while sImprime filters on the text boxes themselves.
    ''' </summary>
    Private lCodPessoaI As Integer
    Private lCodPessoaF As Integer

    ''' <summary>
    ''' Matriculation grouping code for the chosen person type, read when building the matriculation
    ''' picklist, the person lookups and the selection formula; empty until a person type is
    ''' clicked.
    ''' </summary>
    Private sCodAgrupMatr As String = ""
    Private sTipoPessoa As String = ""

    ''' <summary>
    ''' Company code and name parsed from cbEmpresa; Form_Load seeds them from the login company.
    ''' </summary>
    Private sCodEmp As String = ""
    Private sNomEmp As String = ""

    ''' <summary>
    ''' Set to -1 during Form_Load so cbEmpresa_Click returns early while the combo is being filled
    ''' and selected by code, then set back to 0.
    ''' </summary>
    Private lfLoading As Short

    ''' <summary>
    ''' Fills cbNroVersao with the supplement versions of the current plan (company P_EmpCurso,
    ''' plan, version and revision from the T_pcp values) and selects the first one. If the list is
    ''' empty, the combo is disabled, which sImprime then rejects for option 5. On Error Resume Next
    ''' lets a failed load fall through to the ListCount check.
    ''' </summary>
    Private Sub sBuscaVersoes()

        On Error Resume Next

        Dim oObj As o76PlanoCapSuplementar = New o76PlanoCapSuplementar

        ' Cleared before loading so that clicking option 5 again does not keep entries from an
        ' earlier load.
        cbNroVersao.Clear()

        With oObj
            ' The helper object gets the login connection before any query is asked of it.
            .BDConexao = CR77LibLogin.ZENTATRA.BDConexao
            .BDClasse = CR77LibLogin.ZENTATRA.BDClasse

            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .Versao = T_pcpVersao
            .Revisao = T_pcpRevisao

            .GetNroVersoes(cbNroVersao, True)

        End With

        ' Selecting index 0 makes cbNroVersao.Text a valid version for the formula and the
        ' VersaoSupl slot in sImprime.
        If cbNroVersao.ListCount > 0 Then
            cbNroVersao.ListIndex = 0
            cbNroVersao.Enabled = True
        Else
            cbNroVersao.Enabled = False
        End If

        oObj = Nothing

    End Sub

    ''' <summary>
    ''' Entries have the form "code - name". InStr gives the 1-based dash position, Left(iPos - 2)
    ''' drops the space before it and Mid(iPos + 2) skips the dash and the following space. For "01
    ''' - Matriz" the dash is at 4, so the code is "01" and the name is "Matriz". With no dash, both
    ''' are emptied.
    ''' </summary>
    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click

        Dim sItem As String = ""
        Dim iPos As Short

        If lfLoading Then Exit Sub

        sItem = cbEmpresa.Text
        iPos = InStr(sItem, "-")

        ' PEGA O CODIGO E NOME DA EMP CORRENTE
        If iPos = 0 Then
            sCodEmp = ""
            sNomEmp = ""
        Else
            sCodEmp = Strings.Left(sItem, iPos - 2)
            sNomEmp = Mid(sItem, iPos + 2)
        End If

        ' The new company code goes to oModObj before the branch list is reloaded below.
        oModObj.CR_CodEmpresa = sCodEmp

        cbFilial.Clear()

        ' P_InsNumMatr = 1 passes 1 to the branch loader and 0 otherwise, the same choice
        ' Form_Load makes.
        If P_InsNumMatr = 1 Then

            oModObj.CR_sCarregaFiliais(cbFilial, 1)

        Else

            oModObj.CR_sCarregaFiliais(cbFilial, 0)

        End If

        ' Any matriculation picked earlier belonged to the previous company, so the range and its
        ' resolved person codes are reset.
        txMatrI.Text = ""
        txMatrF.Text = ""

        lblMatrI.Caption = ""
        lblMatrF.Caption = ""

        lCodPessoaI = 0
        lCodPessoaF = 0

    End Sub

    ''' <summary>
    ''' The matriculation picklist and lookups filter by branch, so a new branch invalidates the
    ''' current range.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click

        txMatrI.Text = ""
        txMatrF.Text = ""

        lblMatrI.Caption = ""
        lblMatrF.Caption = ""

        lCodPessoaI = 0
        lCodPessoaF = 0

    End Sub

    ''' <summary>
    ''' Takes the person-type code as the text before the first dash, e.g. "F-Name" gives "F". From
    ''' it, CR_fGetAgrupMatricula works with sCodAgrupMatr, which filters the matriculation
    ''' picklist, lookups and formula.
    ''' </summary>
    Private Sub cbTpPess_Click() Handles cbTpPess.Click

        Dim sItem As String

        Dim iPos As Short

        sItem = cbTpPess.Text

        iPos = InStr(sItem, "-")

        sTipoPessoa = Strings.Left(sItem, iPos - 1)

        ' NO CASO DE PERGUNTAR O CODIGO DA DENOMINACAO la` na inclusao/alteracao
        ' da pessoa, o mesmo serviria para os dois usos
        iPos = oFAD.CR_fGetAgrupMatricula(sTipoPessoa, sCodAgrupMatr)


        ' The matriculation range is reset because it was chosen under the old grouping.
        txMatrI.Text = ""
        txMatrF.Text = ""

        lblMatrI.Caption = ""
        lblMatrF.Caption = ""

        lCodPessoaI = 0
        lCodPessoaF = 0

    End Sub

    ''' <summary>
    ''' Validates the filters for the selected option, then fills Report1 and prints. Per the code's
    ''' own labels, options are 0 lotação, 1 plan follow-up, 2 individual, 3 habilidade, 4
    ''' habilidade level and 5 supplement. Any runtime error goes to L1, which shows it and resumes
    ''' at L0 to restore the mouse pointer.
    ''' </summary>
    Private Sub sImprime()

        Dim i As Short
        Dim iTotalSubrel As Short

        Dim sNomeSubrel As String = ""
        Dim sFormula As String = ""

        On Error GoTo L1

        ' For the individual report, an end matriculation without a start is rejected. A start
        ' without an end is copied into the end so a single matriculation is printed. Both must be
        ' numeric because they are spliced unquoted into the formula.
        If opRelPlano(2).Value Then

            If Trim(txMatrI.Text) = "" And Trim(txMatrF.Text) <> "" Then
                oErr.CR_Msg(24, vbInformation, "Crítica")
                lblMatrI.Caption = ""
                txMatrI.SetFocus()
                Exit Sub
            Else
                If Trim(txMatrI.Text) <> "" And Trim(txMatrF.Text) = "" Then
                    txMatrF.Text = txMatrI.Text
                End If
            End If

            If Trim(txMatrI.Text) <> "" And Not VBLibrary.VB6Methods.IsNumeric6(Trim(txMatrI.Text)) Then
                oErr.CR_Msg(24, vbInformation, "Crítica")
                lblMatrI.Caption = ""
                txMatrI.SetFocus()
                Exit Sub
            End If

            If Trim(txMatrF.Text) <> "" And Not VBLibrary.VB6Methods.IsNumeric6(Trim(txMatrF.Text)) Then
                oErr.CR_Msg(24, vbInformation, "Crítica")
                lblMatrF.Caption = ""
                txMatrF.SetFocus()
                Exit Sub
            End If

        End If

        ' Lotação range rule for options 0, 1, 2, 4 and 5: end without start is rejected with
        ' focus on picklist button 0, and start alone is copied into the end. These fields are
        ' compared without Trim.
        If opRelPlano(0).Value Or opRelPlano(1).Value Or opRelPlano(2).Value Or opRelPlano(4).Value Or opRelPlano(5).Value Then
            If txLotacI.Text = "" And txLotacF.Text <> "" Then
                oErr.CR_Msg(24, vbInformation, "Crítica")
                cmdPLst(0).SetFocus()
                Exit Sub
            Else
                If txLotacI.Text <> "" And txLotacF.Text = "" Then
                    txLotacF.Text = txLotacI.Text
                End If
            End If
        End If

        ' For habilidade, either bound alone is rejected, unlike the lotação range which copies
        ' the start into the end.
        If opRelPlano(3).Value Then
            If txHabilI.Text = "" And txHabilF.Text <> "" Then
                oErr.CR_Msg(24, vbInformation, "Crítica")
                cmdPLst(4).SetFocus()
                Exit Sub
            Else
                If txHabilI.Text <> "" And txHabilF.Text = "" Then
                    oErr.CR_Msg(24, vbInformation, "Crítica")
                    cmdPLst(5).SetFocus()
                    Exit Sub
                End If
            End If
        End If

        'Se o relat.de Supl.do Plano pedido, tem que selecionar a vers.
        If opRelPlano(5).Value Then
            ' Option 5 needs a version, which sBuscaVersoes only loads when versions exist.
            If cbNroVersao.ListCount = 0 Then
                VBLibrary.VB6Methods.MsgBox6("Falta a versão (fechada) do Suplemento do Plano!", MsgBoxStyle.Critical, "Crítica")
                Exit Sub
            End If
        End If

        ' The hourglass is set only after validation, and L0 resets it on both the success and
        ' error paths.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' An empty subreport target makes the following logon and formula act on the main report.
        ' ClearSubRelatorios drops the subreport that option 1 added on a previous print.
        Report1.SubreportToChange = ""

        Report1.ClearSubRelatorios()

        ' Main report logon with the registered data source, user and password.
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        If Not opRelPlano(5).Value Then     'deixo assim todos os relat.

            ' Options 0 to 4 select plan header rows by company, plan, version and revision.
            ' Single quotes in the plan code are doubled, so O'X becomes 'O''X'.
            sFormula = "{TRN_PLANOCAP_HEADER.capCodEmpresa} = '" & P_EmpCurso & "'"
            sFormula = sFormula & " AND {TRN_PLANOCAP_HEADER.capCodPlanoCapacitacao} = '" & Replace(T_pcpCodPlano, "'", "''") & "'"

            sFormula = sFormula & " AND {TRN_PLANOCAP_HEADER.capVersao} = " & CStr(T_pcpVersao)
            sFormula = sFormula & " AND {TRN_PLANOCAP_HEADER.capRevisao} = " & CStr(T_pcpRevisao)

            'relatorio de habilidade pede o select deferente

            If Not opRelPlano(3).Value Then
                ' LOCALIZANDO LOTACOES
                If txLotacI.Text <> "" Then
                    ' Inclusive string range on lotação, applied to every non-habilidade option
                    ' including 1 and 4.
                    sFormula = sFormula & " AND {TRN_PLANOCAP_DETALHE.pcdCodLotacao} >='" & txLotacI.Text & "'"
                    sFormula = sFormula & " AND {TRN_PLANOCAP_DETALHE.pcdCodLotacao} <='" & txLotacF.Text & "'"
                End If
            Else
                ' LOCALIZANDO HABILIDADES
                If opRelPlano(3).Value Then
                    ' Same inclusive string range on the habilidade code; the validation above
                    ' guarantees both bounds are present when the start is.
                    If txHabilI.Text <> "" Then
                        sFormula = sFormula & " AND {TRN_PLANOCAP_DETALHE.pcdCodHabilConhecimento} >='" & txHabilI.Text & "'"
                        sFormula = sFormula & " AND {TRN_PLANOCAP_DETALHE.pcdCodHabilConhecimento} <='" & txHabilF.Text & "'"
                    End If
                End If
            End If

            ' SELECIONANDO POR COLABORADOR
            ' ----------------------------
            If opRelPlano(2).Value Then
                ' Added only when a start was given (the end was filled during validation). Rows
                ' are restricted to the chosen company, branch unless "TODAS", grouping code and
                ' mteCandidato = 0, then matriculation is compared numerically.
                If txMatrI.Text <> "" Then
                    sFormula = sFormula & " AND {MATRICULA_EXTERNA.mteCodEmpresa} = '" & sCodEmp & "'"
                    If cbFilial.Text <> "TODAS" Then
                        ' Val reads the leading number of the branch text.
                        sFormula = sFormula & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(Val(cbFilial.Text))
                    End If
                    sFormula = sFormula & " AND {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & sCodAgrupMatr & "' and {MATRICULA_EXTERNA.mteCandidato} = 0"
                    sFormula = sFormula & " AND {MATRICULA_EXTERNA.mteNroMatrExterno} >=" & txMatrI.Text
                    sFormula = sFormula & " AND {MATRICULA_EXTERNA.mteNroMatrExterno} <=" & txMatrF.Text
                End If
            End If


            ' Filtro de Prioridade
            '---------------------
            If opRelPlano(0).Value Or opRelPlano(2).Value Or opRelPlano(3).Value Then
                ' cbPrioridade holds Geral, Alta, Média, Baixa at indices 0 to 3. Index 0 adds no
                ' filter; otherwise the stored priority is index - 1, so Alta is 0, Média 1 and
                ' Baixa 2. Only options 0, 2 and 3 use it, the same ones for which
                ' opRelPlano_Click enables the combo.
                If cbPrioridade.ListIndex <> 0 Then
                    sFormula = sFormula & " AND {TRN_PLANOCAP_DETALHE.pcdPrioridade} =" & CStr(cbPrioridade.ListIndex - 1)
                End If
            End If
        Else
            '-------------------------------------------------------------------
            ' PEDIDO O RELATORIO DE SUPLEMENTACAO DO PLANO... PEGA DA TABELA DE
            ' HISTORICO... PORTANTO FILTROS DIFERENTES:
            '------------------------------------------
            sFormula = "{TRN_HIST_TREINAMENTO.htrCodEmpresa} = '" & P_EmpCurso & "'"
            ' Option 5 reads the training history table with the same plan keys.
            sFormula = sFormula & " AND {TRN_HIST_TREINAMENTO.htrCodPlanoCapacitacao} = '" & Replace(T_pcpCodPlano, "'", "''") & "'"

            sFormula = sFormula & " AND {TRN_HIST_TREINAMENTO.htrVersaoPlano} = " & CStr(T_pcpVersao)
            ' The condition after this keeps history rows without a supplement version as well as
            ' those of the version chosen in cbNroVersao.
            sFormula = sFormula & " AND {TRN_HIST_TREINAMENTO.htrRevisaoPlano} = " & CStr(T_pcpRevisao)

            ' TEM QUE TAMBEM SELECIONA A VERSAO/SUPLEMENTO DA IMPRESSAO
            '----------------------------------------------------------
            sFormula = sFormula & " AND (IsNUll({TRN_PLANOCAP_SUPLEMENTO.spcVersaoSuplementacao}) OR {TRN_PLANOCAP_SUPLEMENTO.spcVersaoSuplementacao} = " & Val(cbNroVersao.Text) & ")"

            ' LOCALIZANDO LOTACOES
            '---------------------
            If txLotacI.Text <> "" Then
                ' Lotação range on the history table, inclusive as for the other reports.
                sFormula = sFormula & " AND {TRN_HIST_TREINAMENTO.htrCodLotacao} >='" & txLotacI.Text & "'"
                sFormula = sFormula & " AND {TRN_HIST_TREINAMENTO.htrCodLotacao} <='" & txLotacF.Text & "'"
            End If

        End If

        ' Goes to the main report, since SubreportToChange was emptied above.
        Report1.SelectionFormula = sFormula

        ' Slot 0 always carries the company name with quotes doubled. Each branch below sets slots
        ' 1 to 7, blanking those its report does not use. The layout is 1–2 lotação, 3–4
        ' matriculation, 5–6 habilidade and 7 supplement version.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.ZENTATRA.NomeEmpresa, "'", "''") & "'", 0)

        ' Lotacao
        If opRelPlano(0).Value Then
            Report1.SetFormula("LotInic= '" & txLotacI.Text & "'", 1)
            Report1.SetFormula("LotFinal= '" & txLotacF.Text & "'", 2)
            Report1.SetFormula("", 3)
            Report1.SetFormula("", 4)
            Report1.SetFormula("", 5)
            Report1.SetFormula("", 6)
            Report1.SetFormula("", 7)
            ' CR_f76MontaNomeExterno turns the base name into the report file to open.
            Report1.ReportFileName = CR_f76MontaNomeExterno("rtpacl", False, 0)
            ' Acompanhamento do Plano
        ElseIf opRelPlano(1).Value Then
            Report1.SetFormula("LotInic= '" & txLotacI.Text & "'", 1)
            Report1.SetFormula("LotFinal= '" & txLotacF.Text & "'", 2)
            Report1.SetFormula("", 3)
            Report1.SetFormula("", 4)
            Report1.SetFormula("", 5)
            Report1.SetFormula("", 6)
            Report1.SetFormula("", 7)
            Report1.ReportFileName = CR_f76MontaNomeExterno("rtpacp", False, 0) & ""
            ' Individual
        ElseIf opRelPlano(2).Value Then
            Report1.SetFormula("LotInic= '" & txLotacI.Text & "'", 1)
            Report1.SetFormula("LotFinal= '" & txLotacF.Text & "'", 2)
            ' Matriculations are numeric, so these slots carry them without quotes.
            Report1.SetFormula("MatrI= " & txMatrI.Text, 3)
            Report1.SetFormula("MatrF= " & txMatrF.Text, 4)
            Report1.SetFormula("", 5)
            Report1.SetFormula("", 6)
            Report1.SetFormula("", 7)
            Report1.ReportFileName = CR_f76MontaNomeExterno("rtpanc", False, 0)

            ' Habilidade
        ElseIf opRelPlano(3).Value Then
            Report1.SetFormula("", 1)
            Report1.SetFormula("", 2)
            Report1.SetFormula("", 3)
            Report1.SetFormula("", 4)
            Report1.SetFormula("HabilInic= '" & txHabilI.Text & "'", 5)
            Report1.SetFormula("HabilFinal= '" & txHabilF.Text & "'", 6)
            Report1.SetFormula("", 7)

            Report1.ReportFileName = CR_f76MontaNomeExterno("rtpanh", False, 0)
            ' Nível de Habilidade/Conhecimentos
        ElseIf opRelPlano(4).Value Then
            ' Option 4 shows each bound as code " - " description, using slot names
            ' LotacInic/LotacFinal; option 5 below joins them with "-" only and uses
            ' LotInic/LotFinal.
            Report1.SetFormula("LotacInic= '" & txLotacI.Text & " - " & lblLotacInicial.Caption & "'", 1)
            Report1.SetFormula("LotacFinal= '" & txLotacF.Text & " - " & lblLotacFinal.Caption & "'", 2)
            Report1.SetFormula("", 3)
            Report1.SetFormula("", 4)
            Report1.SetFormula("", 5)
            Report1.SetFormula("", 6)
            Report1.SetFormula("", 7)
            Report1.ReportFileName = CR_f76MontaNomeExterno("rtpcnh", False, 0)
            ' ------- Suplementação do Plano...
        ElseIf opRelPlano(5).Value Then
            Report1.SetFormula("LotInic= '" & txLotacI.Text & "-" & lblLotacInicial.Caption & "'", 1)
            Report1.SetFormula("LotFinal= '" & txLotacF.Text & "-" & lblLotacFinal.Caption & "'", 2)
            Report1.SetFormula("", 3)
            Report1.SetFormula("", 4)
            Report1.SetFormula("", 5)
            Report1.SetFormula("", 6)
            ' Numeric version value, without quotes.
            Report1.SetFormula("VersaoSupl= " & Val(cbNroVersao.Text), 7)

            Report1.ReportFileName = CR_f76MontaNomeExterno("rttrex", False, 0)

        End If

        ' The follow-up report gets a "CHEst" subreport carrying the lotação range, or an empty
        ' formula when no range was given.
        If opRelPlano(1).Value Then    'Acompanhamento do Plano
            Dim oSubRel As New CRSubRelatorio
            sFormula = ""
            If txLotacI.Text <> "" Then
                sFormula = "{TRN_PLANOCAP_DETALHE.pcdCodLotacao} >='" & txLotacI.Text & "'"
                sFormula = sFormula & " AND {TRN_PLANOCAP_DETALHE.pcdCodLotacao} <='" & txLotacF.Text & "'"
            End If
            '
            oSubRel.SeletionFormula = sFormula
            oSubRel.Nome = "CHEst"
            Report1.AddSubRelatorio(oSubRel)
        End If


        ' GetNSubreports minus one is the last index; with no subreports this is -1 and the loop
        ' is skipped.
        iTotalSubrel = Report1.GetNSubreports() - 1

        ' SUB-REL:
        If iTotalSubrel >= 0 Then

            For i = 0 To iTotalSubrel

                sNomeSubrel = Report1.GetNthSubreportName(i)

                ' Each subreport becomes the target so the logon and formula below act on it; a
                ' subreport named "logo" gets the logon only.
                Report1.SubreportToChange = sNomeSubrel

                Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

                If sNomeSubrel <> "logo" Then
                    ' For the follow-up report, every non-logo subreport receives the lotação
                    ' range again; other options leave subreport formulas untouched.
                    If opRelPlano(1).Value Then   ' ...Acompanhamento do Plano...
                        sFormula = ""
                        If txLotacI.Text <> "" Then
                            sFormula = "{TRN_PLANOCAP_DETALHE.pcdCodLotacao} >='" & txLotacI.Text & "'"
                            sFormula = sFormula & " AND {TRN_PLANOCAP_DETALHE.pcdCodLotacao} <='" & txLotacF.Text & "'"
                        End If
                        Report1.SelectionFormula = sFormula
                    End If
                End If

            Next

        End If
        ' FIM RELATORIO CHAMADO:

        If Not Report1.Action(1) Then

            ' Action(1) returning False reports the error code and message held by the report
            ' manager.
            oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)

        End If

L0:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        ' Resume L0 clears the error state and restores the mouse pointer.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)

        Resume L0

    End Sub

    ''' <summary>
    ''' Indices come in start/end pairs: 0–1 lotação, 2–3 matriculation, 4–5 habilidade. PL1.Indice
    ''' keeps the index so PL1_Change knows which field to fill. The hourglass set here is restored
    ''' in PL1_Change.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim sFrom As String = ""

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' CONFIGURACAO DO PICKLIST...

        ' 1. CONEXAO AO BD
        PL1.DBClasse = CR77LibLogin.ZENTATRA.BDClasse
        PL1.DBConexao = CR77LibLogin.ZENTATRA.BDConexao

        PL1.Indice = Index

        ' PESA QUAL TABELA O USUARIO QUER CHECAR...
        Select Case Index

            Case 0, 1 ' Lotações
                PL1.Tipo = CRPLst80.crEnumTipoPickList.plPickTable
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                ' Sql holds the FROM/WHERE part; only enabled lotações (lotHabilitado = 0) of
                ' company P_EmpLotac are listed, with quotes doubled.
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 2, 3

                PL1.Tipo = CRPLst80.crEnumTipoPickList.plPickMatricula
                PL1.Titulo = "Matrículas"

                ' Same company, grouping, candidate and branch restrictions as the matriculation
                ' part of the selection formula, so picked values fall inside what is printed.
                sFrom = "MATRICULA_EXTERNA WHERE mteCodEmpresa = '" & Replace(sCodEmp, "'", "''") & "' and mteCodAgrupMatr = '" & Replace(sCodAgrupMatr, "'", "''") & "' and mteCandidato =0"

                If cbFilial.Text <> "TODAS" Then
                    sFrom = sFrom & " and mteNroFilial = " & CStr(Val(cbFilial.Text))
                End If

                PL1.Sql = sFrom

                PL1.SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                PL1.SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"


            Case 4, 5
                ' Pick de Habilidades
                PL1.Tipo = CRPLst80.crEnumTipoPickList.plPickForm
                PL1.Titulo = "Habil./Conhecimentos"
                ' The habilidade picklist is form-based and gets only a name instead of a WHERE
                ' clause.
                PL1.Sql = "HABILID"

        End Select

        ' Opens the picklist; the choice or cancellation comes back through PL1_Change.
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Toolbar dispatch: "SAI" unloads the form and "IMPRIME" runs sImprime. Errors not caught
    ''' there are shown with the "Operação" title.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L1

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"
                sImprime()

        End Select

        Exit Sub

L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Dim iPos, i As Short
        Dim sItem As String

        ' A fresh report manager for this form instance, sized for preview with the form caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Caption)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.ZENTATRA.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' SETA JANELA TOP/LEFT
        Top = 1200
        Left = 2500

        ' Raised before any combo is filled so cbEmpresa_Click ignores the selection made below.
        lfLoading = -1

        cbPrioridade.AddItem("Geral", -1)
        cbPrioridade.AddItem("Alta", -1)
        cbPrioridade.AddItem("Média", -1)
        cbPrioridade.AddItem("Baixa", -1)
        ' Index 0, "Geral", is the no-filter choice in sImprime.
        cbPrioridade.ListIndex = 0

        Label8.Enabled = False
        cbNroVersao.Enabled = False

        ' With plan status 0, the follow-up and supplement reports cannot be chosen.
        If T_pcpStatus = 0 Then
            opRelPlano(1).Enabled = False
            opRelPlano(5).Enabled = False
        End If

        lblMatrI.Caption = ""
        lblMatrF.Caption = ""

        lblLotacInicial.Caption = ""
        lblLotacFinal.Caption = ""

        lblHabilInicial.Caption = ""
        lblHabilFinal.Caption = ""


        ' Carrega Empresas
        CR_sCarregaEmpresas(cbEmpresa, CR77LibLogin.ZENTATRA.UsrNome, CR77LibLogin.ZENTATRA.UsrNivel, CR77LibLogin.ZENTATRA.CodEmpresa)

        ' Seleciona Empresa...

        For i = 0 To cbEmpresa.ListCount - 1

            ' Selects the login company's entry by parsing the code as cbEmpresa_Click does.
            ' Because lfLoading is set, that handler returns early, so sCodEmp and sNomEmp are
            ' assigned directly below.
            sItem = cbEmpresa.List(i)

            iPos = InStr(sItem, "-")

            If Strings.Left(sItem, iPos - 2) = CR77LibLogin.ZENTATRA.CodEmpresa Then

                cbEmpresa.ListIndex = i

                Exit For
            End If

        Next

        sCodEmp = CR77LibLogin.ZENTATRA.CodEmpresa
        sNomEmp = CR77LibLogin.ZENTATRA.NomeEmpresa

        'Carrega filiais q o user tem direito...
        If P_InsNumMatr = 1 Then
            oModObj.CR_sCarregaFiliais(cbFilial, 1)
        Else
            oModObj.CR_sCarregaFiliais(cbFilial, 0)
        End If

        ' Carrega Tipos de Pessoas.

        oModObj.CR_sCarregaTpPess(cbTpPess, 2)

        ' From here on, company clicks reload branches and reset the matriculation range.
        lfLoading = 0

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        ' Releases the report manager; errors during unload are ignored.
        Report1 = Nothing
    End Sub

    ''' <summary>
    ''' Loads versions only for option 5 and clears and disables the combo otherwise. Each option
    ''' shows its filter frame and sets the form height: 8355 for option 2, which adds the person
    ''' frame, and 6060 for the rest. Priority is enabled only for options 0, 2 and 3, matching the
    ''' filter in sImprime.
    ''' </summary>
    Private Sub opRelPlano_Click(ByRef Index As Short)

        If opRelPlano(5).Value Then    ' sem criar o enable, um else desabilitava...
            Label8.Enabled = True
            sBuscaVersoes()
        Else
            Label8.Enabled = False
            cbNroVersao.Clear()
            cbNroVersao.Enabled = False
        End If

        If Index = 0 Or Index = 1 Or Index = 4 Or Index = 5 Then
            frHabilidade.Visible = False
            frLotacao.Visible = True
            frColab.Visible = False
            Height = 6060

        ElseIf Index = 2 Then
            frHabilidade.Visible = False
            frLotacao.Visible = True
            frColab.Visible = True
            Height = 8355

        ElseIf Index = 3 Then
            frHabilidade.Visible = True
            frLotacao.Visible = False
            frColab.Visible = False
            Height = 6060
        End If

        If Index = 0 Or Index = 2 Or Index = 3 Then
            frPrioridade.Enabled = True
            cbPrioridade.Enabled = True
        Else
            frPrioridade.Enabled = False
            cbPrioridade.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Status False means nothing was picked, so the field, its description and, for
    ''' matriculations, the person code are cleared. Otherwise Retorno1 fills the code box and
    ''' Retorno2 the description. In both cases the hourglass from cmdPLst_Click is restored.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Dim iOption As Short

        If Status = False Then

            iOption = Indice

            Select Case iOption

                Case 0 '  Lotação Inicial
                    txLotacI.Text = ""
                    lblLotacInicial.Caption = ""

                Case 1 '  Lotação Final
                    txLotacF.Text = ""
                    lblLotacFinal.Caption = ""

                Case 2 '  Colaborador Inicial
                    txMatrI.Text = ""
                    lblMatrI.Caption = ""
                    lCodPessoaI = 0

                Case 3 '  Colaborador Final
                    txMatrF.Text = ""
                    lblMatrF.Caption = ""
                    lCodPessoaF = 0

                Case 4 '  Habilidade/Conhecimento inicial
                    txHabilI.Text = ""
                    lblHabilInicial.Caption = ""

                Case 5 '  Habilidade/Conhecimento final
                    txHabilF.Text = ""
                    lblHabilFinal.Caption = ""

            End Select

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            Exit Sub
        End If

        iOption = Indice

        Select Case iOption

            Case 0 '  Lotação Inicial
                txLotacI.Text = PL1.Retorno1
                lblLotacInicial.Caption = PL1.Retorno2

            Case 1 '  Lotação Final
                txLotacF.Text = PL1.Retorno1
                lblLotacFinal.Caption = PL1.Retorno2

            Case 2 '  Colaborador Inicial
                txMatrI.Text = PL1.Retorno1
                lblMatrI.Caption = PL1.Retorno2
                ' With P_InsNumMatr = 1 the lookup gets branch 0 instead of the selected branch,
                ' the same rule the key-press handlers use.
                lCodPessoaI = oModObj.CR_fGetMatrOuPessoa(sCodEmp, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, txMatrI.Text, 1, 2)

            Case 3 '  Colaborador Final
                txMatrF.Text = PL1.Retorno1
                lblMatrF.Caption = PL1.Retorno2
                lCodPessoaF = oModObj.CR_fGetMatrOuPessoa(sCodEmp, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, txMatrF.Text, 1, 2)

            Case 4 '  Habilidade/Conhecimento inicial
                txHabilI.Text = PL1.Retorno1
                lblHabilInicial.Caption = PL1.Retorno2

            Case 5 '  Habilidade/Conhecimento final
                txHabilF.Text = PL1.Retorno1
                lblHabilFinal.Caption = PL1.Retorno2


        End Select


        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub


    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist errors are passed to the shared error handler with the "Picklist" title.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub

    Private Sub txLotacF_Change() Handles txLotacF.Change
        ' Emptying the code also empties its description, so a stale name is not printed in the
        ' option 4 and 5 slots.
        If Trim(txLotacF.Text) = "" Then
            lblLotacFinal.Caption = ""
        End If
    End Sub

    Private Sub txLotacF_KeyPress(ByRef KeyAscii As Short) Handles txLotacF.KeyPress

        ' Evento de teclas alfanumericas...
        If KeyAscii = 13 Then
            If Trim(txLotacF.Text) <> "" Then
                lblLotacFinal.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txLotacF.Text)

                If lblLotacFinal.Caption = "" Then
                    oErr.CR_Msg(311, 16, "Crítica")
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub txLotacI_Change() Handles txLotacI.Change
        ' Same rule as the end field: an empty code clears its description.
        If Trim(txLotacI.Text) = "" Then
            lblLotacInicial.Caption = ""
        End If
    End Sub

    Private Sub txLotacI_KeyPress(ByRef KeyAscii As Short) Handles txLotacI.KeyPress

        ' Evento de teclas alfanumericas...
        If KeyAscii = 13 Then
            If Trim(txLotacI.Text) <> "" Then
                lblLotacInicial.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txLotacI.Text)

                If lblLotacInicial.Caption = "" Then
                    oErr.CR_Msg(311, 16, "Crítica")
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub txMatrF_KeyPress(ByRef KeyAscii As Short) Handles txMatrF.KeyPress

        ' Evento de teclas alfanumericas...
        If KeyAscii = 13 Then
            If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txMatrF.Text)) Then
                oErr.CR_Msg(24, vbInformation, "Crítica")
                lblMatrF.Caption = ""
                txMatrF.SetFocus()
                Exit Sub
            End If

            lCodPessoaF = oModObj.CR_fGetMatrOuPessoa(sCodEmp, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, txMatrF.Text, 1, 2)

            If lCodPessoaF < 0 Then
                oErr.CR_Msg(128, 16, "Matrícula")
                lblMatrF.Caption = ""
                txMatrF.SetFocus()
                Exit Sub
            End If

            lblMatrF.Caption = oModObj.CR_fGetNomePessoa(lCodPessoaF)

        End If
    End Sub

    Private Sub txMatrI_KeyPress(ByRef KeyAscii As Short) Handles txMatrI.KeyPress
        ' Evento de teclas alfanumericas...
        If KeyAscii = 13 Then

            If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txMatrI.Text)) Then
                oErr.CR_Msg(24, vbInformation, "Crítica")
                lblMatrI.Caption = ""
                txMatrI.SetFocus()
                Exit Sub
            End If

            lCodPessoaI = oModObj.CR_fGetMatrOuPessoa(sCodEmp, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, txMatrI.Text, 1, 2)

            If lCodPessoaI < 0 Then
                oErr.CR_Msg(128, 16, "Matrícula")
                lblMatrI.Caption = ""
                txMatrI.SetFocus()
                Exit Sub
            End If

            lblMatrI.Caption = oModObj.CR_fGetNomePessoa(lCodPessoaI)
        End If
    End Sub


End Class
