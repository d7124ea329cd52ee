' Enrolls many employees at once as participants in a training event. The user sets filters
' (branch, person type, admission date, contract type, lotação and cargo ranges, GPS code, area),
' many of them filled through the PL1 picklist. cmdExecSelec_Click then runs a collective
' selection through oSelRsc and fills List1 with one row per person, keeping the person code in
' ItemData. cmdPrograma_Click walks the checked rows, parses the matrícula and name back out of
' each row, validates the person with fConsisteInscricao and saves them with SalvaProgr. Each
' rejection is written to a text log through the shared ArqMsg handle and sets FlagErro, which
' opens a summary form when the run ends.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6FileMethods
Imports VBLibrary.VB6VariantMethods
Imports VBLibrary.VB6SpecialMethods

Partial Friend Class f77SelPartTreinColetiva
    Inherits VBLibrary.VB6Form
    ' Criação: 01/2009
    ' Aplicação COMPLETA: Seleção Coletiva
    '*************************************************************
    ' DECLARACAO DE VARIÁVEIS E ROTINAS LOCAIS
    ' Seleção Coletiva
    Private liFilial As Short ' NroFilial para Parquear
    ''' <summary>
    ''' Empty means no grouping filter; cbTpPes_Click fills it from the person type chosen in the
    ''' combo.
    ''' </summary>
    Private lsCodAgrupMat As String = "" ' Agrupamento para Parquear
    ''' <summary>
    ''' Set from cbCond's index, but cmdExecSelec_Click reads cbCond.ListIndex directly when filling
    ''' oSelRsc.
    ''' </summary>
    Private iCondicao As Short ' Condição de Seleção
    ''' <summary>
    ''' File number of the occurrence log, or -1 when no file was obtained; the cleanup in
    ''' cmdPrograma_Click checks for -1 before closing. fConsisteInscricao and SalvaProgr write to
    ''' it without opening it, so they only work inside cmdPrograma_Click's loop.
    ''' </summary>
    Private ArqMsg As Short
    ''' <summary>
    ''' Set whenever a collaborator is rejected during a run. It is reset at the start of
    ''' cmdPrograma_Click and read at its end to decide whether the summary form opens.
    ''' </summary>
    Private FlagErro As Boolean
    ''' <summary>
    ''' Matrícula and name of the collaborator being processed, parsed from the List1 row and used
    ''' only to label log messages.
    ''' </summary>
    Private lNroMatric As Integer
    Private sNomeColab As String = ""
    Private iAvosFV As Double
    Private iAvosFP As Short
    Private iAvos13 As Short
    Private iTServico As Short
    Private iDiasFimCtr As Short
    Private sMens As String = ""
    Private llCompetResc As Integer
    Private lsDtCompetResc As String = ""
    ''' <summary>
    ''' Holds the person code of the current row before it is copied into T_evpCodPessoa.
    ''' </summary>
    Private DT As TD_ParamPessoa
    Private ldInIAqs
    Private ldFimAqs
    ''' <summary>
    ''' Selection object that runs the collective query and is read record by record in
    ''' cmdExecSelec_Click.
    ''' </summary>
    Private oSelRsc As New o77SelecRescisaoNew
    
    Private sArea As String = ""
    ''' <summary>
    ''' Event being enrolled into; after MontaSet, its DataInicio and DataTermino drive the date
    ''' checks in fConsisteInscricao.
    ''' </summary>
    Private oEve As New o76TrnEventos
    Private oCustoEve As New oCustosEvento
    ''' <summary>
    ''' Participant record writer used by SalvaProgr; Form_Load gives it its connection.
    ''' </summary>
    Private oEvePart As New oEventoPartic

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_011, cmdPlist_000, cmdPlist_006, cmdPlist_007, cmdPlist_008, cmdPlist_009, cmdPlist_010})
        ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Validates the current collaborator (T_evpCodPessoa) for the event in a fixed order: course
    ''' prerequisites first, then, only when the event has both dates, vacation, termination, a
    ''' clashing course or event in the same period, and leave. The first failing check logs a
    ''' message, sets FlagErro and returns False through cSaiConiste, so later checks are skipped.
    ''' True means the person may be saved.
    ''' </summary>
    Private Function fConsisteInscricao() As Boolean
        Dim Resp As Short, DtIniConfl As String, DtFimConfl As String, _
            CodCapConfl As String, TipConfl As Short, iAFC As Short
        Dim DtIniAfast As String, DtFimAfast As String

        'consiste pré-requisito
        Resp = T_Main.oTRNObj.TRN_fGetPreReqCurso(P_EmpCurso, T_evpCodCurso, T_evpCodPessoa)
        ' These start empty and are passed by reference to the library calls below, which fill
        ' them with the conflicting period for the error messages.
        DtIniConfl = ""
        DtFimConfl = ""
        DtIniAfast = ""
        DtFimAfast = ""
        CodCapConfl = ""
        ' Resp from the prerequisite lookup: 0 means the person lacks the prerequisites and -1
        ' means the lookup failed. Any other value lets the remaining checks run.
        If Resp = 0 Then 'inconsistente, pré-requisito não existe para pessoa
            sMens = "Erro - Colaborador não possui os pré-requisitos para este Curso! (" & lNroMatric & " - " & sNomeColab & ")"
            FlagErro = True
            FilePrintLine6(ArqMsg, sMens)
        ElseIf Resp = -1 Then 'erro de acesso
            sMens = "Erro - Erro de acesso aos pré-requisitos do colaborador! (" & lNroMatric & " - " & sNomeColab & ")"
            FlagErro = True
            FilePrintLine6(ArqMsg, sMens)
        Else
            'consiste afastamentos
            If IsDate6(oEve.DataInicio) And IsDate6(oEve.DataTermino) Then
                'consistencia modificada tecnologia APOIO
                If CR77Lib.oModObj.CR_fPessoaComFeriasRescisao(T_evpCodPessoa, 1, ByVal6(oEve.DataInicio), ByVal6(oEve.DataTermino)) Then
                    sMens = "Erro - Colaborador em férias! (" & lNroMatric & " - " & sNomeColab & ")"
                    FlagErro = True
                    FilePrintLine6(ArqMsg, sMens)
                    GoTo cSaiConiste
                End If
                If CR77Lib.oModObj.CR_fPessoaComFeriasRescisao(T_evpCodPessoa, 2, ByVal6(oEve.DataInicio), ByVal6(oEve.DataTermino)) Then
                    sMens = "Erro - Colaborador rescindido ou com rescisão programada! (" & lNroMatric & " - " & sNomeColab & ")"
                    FlagErro = True
                    FilePrintLine6(ArqMsg, sMens)
                    GoTo cSaiConiste
                End If

                ' False means the person already has another course or event in the period;
                ' DtIniConfl and DtFimConfl return that event's dates for the message.
                If Not T_Main.oTRNObj.TRN_fConsisteDatasEvento(P_EmpCurso, T_evpCodCurso, T_evpCodEvento, oEve.DataInicio, oEve.DataTermino, _
                            T_evpCodPessoa, DtIniConfl, DtFimConfl) Then
                    'inconsistente
                    sMens = "Erro - Colaborador com outro curso/evento '" & DtIniConfl & "/" & DtFimConfl & "' programado para o mesmo período! (" & lNroMatric & " - " & sNomeColab & ")"
                    FlagErro = True
                    FilePrintLine6(ArqMsg, sMens)
                    GoTo cSaiConiste
                End If

                'Consiste afastamento
                Resp = CR77Lib.oModObj.CR_f77SePessTemAfast(T_evpCodPessoa, oEve.DataInicio, oEve.DataTermino, _
                                          DtIniAfast, DtFimAfast)
                ' A result of 1 means an absence overlaps the event; DtIniAfast and DtFimAfast
                ' carry its period into the message.
                If Resp = 1 Then
                    sMens = "Erro - Colaborador com afastamento! (" & DtIniAfast & "-" & DtFimAfast & ") (" & lNroMatric & " - " & sNomeColab & ")"
                    FlagErro = True
                    FilePrintLine6(ArqMsg, sMens)
                    GoTo cSaiConiste
                End If

                ' The checks in this block apply only when the installation's custom ID is
                ' CST0228.
                If CR77LibLogin.HSIS.CustomID = "CST0228" Then
                    If T_TRN.T_Opcoes.PermInscrEvtAndam = 1 Then
                        ' When PermInscrEvtAndam is 1, an event that already started is refused.
                        ' The day count from today to the start date is negative in that case; a
                        ' start two days ago gives -2.
                        If DateDiff6("d", Today, oEve.DataInicio) < 0 Then
                            sMens = "Erro - Data de início do curso é anterior à data atual! " & " (" & lNroMatric & " - " & sNomeColab & ")"
                            FlagErro = True
                            FilePrintLine6(ArqMsg, sMens)
                            GoTo cSaiConiste
                        End If

                    End If
                    '1-- Duração acima de 2 horas diárias
                    Resp = (T_Main.oTRNObj.TRN_fConsisteHorarioCurso(P_EmpCurso, _
                                                                   P_EmpHorar, _
                                                                   T_evpCodCurso, _
                                                                   T_evpCodEvento, _
                                                                   T_evpCodPessoa, _
                                                                   iAFC, _
                                                                   CodCapConfl))
                    ' The decision rests on the iAFC output filled by the call above. 1 means the
                    ' course hours exceed the work day by up to two hours, 2 means by more, and
                    ' any other value passes.
                    If iAFC = 1 Then
                        sMens = "Erro - Horário do Curso excede a jornada em até 2 horas! (" & lNroMatric & " - " & sNomeColab & ")"
                        FlagErro = True
                        FilePrintLine6(ArqMsg, sMens)
                        GoTo cSaiConiste
                    ElseIf iAFC = 2 Then
                        sMens = "Erro - Horário do curso excede a jornada em mais de 2 horas! (" & lNroMatric & " - " & sNomeColab & ")"
                        FlagErro = True
                        FilePrintLine6(ArqMsg, sMens)
                        GoTo cSaiConiste
                    End If
                End If

            Else
                ' An event without valid start and end dates cannot be checked, so every person is
                ' rejected.
                sMens = "Erro - Evento não possui datas de realização! (" & lNroMatric & " - " & sNomeColab & ")"
                FlagErro = True
                FilePrintLine6(ArqMsg, sMens)
                GoTo cSaiConiste
            End If
        End If

        ' Reached only when every applied check passed.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        fConsisteInscricao = True
        Exit Function
cSaiConiste:
        fConsisteInscricao = False

    End Function

    '*************************************************************
    ' EVENTOS/PROCEDIMENTOS PARA FUNCIONALIDADE IMPLEMENTADA
    Private Sub cbCond_Click() Handles cbCond.Click
        ' Stores the chosen comparison operator index, from 0 "Igual a" to 5 "Diferente de", in
        ' the order Form_Load adds them.
        iCondicao = cbCond.ListIndex

    End Sub
    ' FIM DE CBCOND_CLICK

    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' liFilial 0 stands for all branches; otherwise the branch number comes from the item's
        ' ItemData.
        If cbFilial.List(cbFilial.ListIndex) = "TODAS" Then
            liFilial = 0
        Else
            liFilial = cbFilial.ItemData(cbFilial.ListIndex)
        End If

    End Sub
    ' FIM DE CBNROFILIAIS_CLICK

    Private Sub cbTpPes_Click() Handles cbTpPes.Click
        'Retorno da função
        Dim Resp As Short
        'Variável para pegar o conteúdo do CbTpPes
        Dim TpPes As String
        Dim Posic As Short

        'incializando as Variáveis
        TpPes = ""

        'Vendo se selecionou todos
        If cbTpPes.List(cbTpPes.ListIndex) = "TODOS" Then
            lsCodAgrupMat = ""
        Else
            ' The type code is the text before the first hyphen of the item, so "3-XYZ" gives "3".
            ' The library call then fills lsCodAgrupMat by reference with the matching matrícula
            ' grouping.
            TpPes = cbTpPes.Text 'Pegando o Conteúdo
            Posic = InStr(TpPes, "-")
            TpPes = VB.Left(TpPes, Posic - 1) 'Deixando apenas o Tipo
            Resp = CR77Lib.oFAD.CR_fGetAgrupMatricula(TpPes, _
                                                   lsCodAgrupMat) ' Chamada de uma função de Lib que
        End If
        'retorna o Agrupamento de Matricula

    End Sub
    ' FIM DE CBTPPES_CLICK

    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click
        Dim iCount As Short

        ' Unchecks every row, so cmdPrograma_Click will skip them all.
        For iCount = 0 To List1.ListCount - 1
            List1.Selected(iCount) = False
        Next iCount

    End Sub
    ' FIM DE CMDDESMARCATODOS_CLICK

    Private Sub cmdExecSelec_Click() Handles cmdExecSelec.Click
        ' Builds the filter on oSelRsc, runs the query and refills List1. Any error goes to the
        ' library error handler and leaves the list as far as it was filled.
        On Error GoTo TrataErro

        'Carrega o objeto oSelRsc com os Parâmetros de Seleção, 
        'invocando depois a Rotina MontaSetSelRescisao. O conjunto
        'de Colaboradores selecionados é retornado, nro de Matricula,
        'Nome Extenso e dias de Férias
        Dim lsUltSituacao As String

        ' The admission date is optional, but a non-empty one must be valid; otherwise message 22
        ' is shown and nothing runs.
        If txeDataAdmissao.Text <> "" Then
            If Not IsDate6(txeDataAdmissao.FormattedText) Then
                CR77Lib.oErr.CR_Msg(22, vbInformation, "Crítica")
                txeDataAdmissao.SetFocus()
                Exit Sub
            End If
        End If

        ' A range with only one end filled becomes a single-value range: lotação from empty to
        ' "0200" turns into "0200" to "0200". Cargo ranges are handled the same way.
        If (txLotacI.Text = "" And txLotacF.Text <> "") Then txLotacI.Text = txLotacF.Text
        If (txLotacI.Text <> "" And txLotacF.Text = "") Then txLotacF.Text = txLotacI.Text

        If (txCargoI.Text = "" And txCargoF.Text <> "") Then txCargoI.Text = txCargoF.Text
        If (txCargoI.Text <> "" And txCargoF.Text = "") Then txCargoF.Text = txCargoI.Text

        ' Cleared before querying so old rows, and their check marks, never mix with the new
        ' result.
        List1.Clear()

        With oSelRsc

            .NroFilial = liFilial
            .CodAgrupMatric = lsCodAgrupMat
            ' This index must match the order of cbCond's items in Form_Load.
            .Condicao = cbCond.ListIndex
            .DtAdmissaoCol = If(txeDataAdmissao.Text <> "", txeDataAdmissao.FormattedText, "")
            .TpContrato = txTpContr.Text
            .LotacI = txLotacI.Text
            .LotacF = txLotacF.Text
            ' Empty cargo and GPS fields are sent as 0 rather than as empty text.
            If Trim(txCargoI.Text) = "" Then
                .CargoI = 0
                .CargoF = 0
            Else
                .CargoI = txCargoI.Text
                .CargoF = txCargoF.Text
            End If
            If (Trim(txCodGPS.Text) = "") Then
                .CodGPS = 0
            Else
                .CodGPS = txCodGPS.Text
            End If

            ' Appending "" turns a Nothing text into an empty string.
            .CodArea = txArea.Text & ""
            ' Opens the result set for the logged company. Retorno 0 means a current record is
            ' available, and LeProximoSelColet advances to the next one, so the loop ends once
            ' Retorno turns non-zero.
            .MontaSetSelColet(CR77LibLogin.HSIS.CodEmpresa)
            lsUltSituacao = ""

            While .Retorno = 0
                lsUltSituacao = Trim(.UltSituacao)
                ' UltSituacao codes 4 to 11 become a label naming the kind of leave; any other
                ' code, including empty, is shown as active.
                Select Case lsUltSituacao
                    Case "4"
                        ' Rows follow the pattern "matrícula - name  -  (label)", which
                        ' cmdPrograma_Click splits on the first two hyphens.
                        List1.AddItem(.NroMatrExterno & " - " & .NomeExtenso & "  -  (Serv.Militar)")
                    Case "5"
                        List1.AddItem(.NroMatrExterno & " - " & .NomeExtenso & "  -  (Aux.Doença)")
                    Case "6"
                        List1.AddItem(.NroMatrExterno & " - " & .NomeExtenso & "  -  (Acid.Trabalho)")
                    Case "7"
                        List1.AddItem(.NroMatrExterno & " - " & .NomeExtenso & "  -  (Aux.Maternidade)")
                    Case "8"
                        List1.AddItem(.NroMatrExterno & " - " & .NomeExtenso & "  -  (Lic.s/Remun.)")
                    Case "9"
                        List1.AddItem(.NroMatrExterno & " - " & .NomeExtenso & "  -  (Lic.c/Remun.)")
                    Case "10"
                        List1.AddItem(.NroMatrExterno & " - " & .NomeExtenso & "  -  (Atest.Médico Doença)")
                    Case "11"
                        List1.AddItem(.NroMatrExterno & " - " & .NomeExtenso & "  -  (Atest.Méd. Ac.Trab.)")
                    Case Else
                        List1.AddItem(.NroMatrExterno & " - " & .NomeExtenso & "  -  (Ativo)")
                End Select

                ' The person code travels in ItemData so it can be read back without parsing; new
                ' rows start unchecked.
                List1.ItemData(List1.NewIndex) = .CodPessoa
                List1.Selected(List1.NewIndex) = False
                .LeProximoSelColet()
            End While
        End With
        Exit Sub
TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Executa Seleção Coletiva")
    End Sub

    ''' <summary>
    ''' Clears every filter text box and its description label; the branch, person type and
    ''' condition combos keep their values.
    ''' </summary>
    Private Sub cmdInicialFiltros_Click() Handles cmdInicialFiltros.Click
        'Inicializando Filtros
        txeDataAdmissao.Text = ""
        txTpContr.Text = ""
        txLotacI.Text = ""
        txLotacF.Text = ""
        txCargoI.Text = ""
        txCargoF.Text = ""
        txCodGPS.Text = ""
        lblCdGrps.Caption = ""
        txArea.Text = ""
        lblArea.Caption = ""

    End Sub
    ' FIM DE CMDINICIALFILTROS_CLICK

    '*******************************************************************************
    'Note: boDeleta e oCol não são mais utilizados quando _
    '      a picklist é chamada através de ControlArray
    '*******************************************************************************
    Private Sub cmdPlist_Click(ByRef Index As Short)

        ' Sets up PL1 for the picklist numbered Index and opens it; PL1_Change or PL1_TrapError
        ' resets the hourglass set here. By default the picklist is an SQL lookup on the code
        ' table named in Sql. Table picklists switch Tipo and supply the key and description
        ' columns, a WHERE clause, and code and alphabetical orderings.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.lcPlSql 'Consulta SQL
        ' Indice is handed back in PL1_Change, which uses it to decide which field receives the
        ' chosen value.
        PL1.Indice = Index

        Select Case Index
            ' GPS picklist: only entries of the logged company with grpHabilitado 0 or null are
            ' listed.
            Case 0 'GPS
                '20508
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lcPlTabela
                PL1.Titulo = "Cód. GRPS"
                PL1.Campo1 = "grpCodGRPS"
                PL1.Campo2 = "grpDenominacao"
                PL1.Sql = "GPRS WHERE grpCodEmpresa='" & CR77LibLogin.HSIS.CodEmpresa & _
                    "' AND (grpHabilitado = 0 OR grpHabilitado Is Null)"
                PL1.SqlOrdCod = "ORDER BY grpCodGRPS ASC"
                PL1.SqlOrdAlfa = "ORDER BY grpDenominacao ASC"

            Case 1 '*******************************************************************************
                PL1.Titulo = "Rescisão: causas"
                PL1.Sql = "CAUSARES"

            Case 2 '*******************************************************************************
                PL1.Titulo = "Rescisão: motivos"
                PL1.Sql = "MOTVOSAI"

            Case 3 '*******************************************************************************
                PL1.Titulo = "Rescisão: causas para FGTS "
                PL1.Sql = "FGCAURES"

            Case 4 '*******************************************************************************
                PL1.Titulo = "Rescisão: causas para RAIS "
                PL1.Sql = "RACAURES"

            Case 5 '*******************************************************************************
                PL1.Titulo = "Rescisão: causas para CAGED "
                PL1.Sql = "CAGEDRES"

            Case 6
                '*******************************************************************************
                PL1.Sql = "TIPCONTR"
                PL1.Titulo = "Tipos de Contrato"

            ' Indexes 7 and 8 list the same lotações, and 9 and 10 the same cargos; they differ
            ' only in which end of the range PL1_Change fills.
            Case 7, 8 '*******************************************************************************
                'ASULT:01666- Lotações
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lcPlTabela
                PL1.Titulo = "Lotações"
                PL1.Campo1 = "lotCodLotacao" ' Cod
                PL1.Campo2 = "lotDenominacao" ' Nome da Conta
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & P_EmpLotac & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            Case 9, 10 '*******************************************************************************
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lcPlTabela
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo" ' Cod
                PL1.Campo2 = "Denominacao"

                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & P_EmpCargo & "' AND Habilitado=0"
                ' When cargo codes are numeric, the code ordering casts them with a function the
                ' database class understands: Val for class 0, TO_NUMBER for 1, CAST for 2 to 4
                ' and TO_NUMBER otherwise. This makes "10" sort after "9"; text codes are sorted
                ' as text.
                If CR77Lib.oModObj.CR_f76CodCargoNumerico Then
                    If CR77LibLogin.HSIS.BDClasse = 0 Then
                        PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    ElseIf CR77LibLogin.HSIS.BDClasse = 2 Or CR77LibLogin.HSIS.BDClasse = 3 _
                        Or CR77LibLogin.HSIS.BDClasse = 4 Then
                        PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                    Else
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
                Else
                    PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

            Case 11
                'seleciona área
                PL1.Tipo = CRPLst80.crEnumTipoPickList.lcPlTabela
                PL1.Titulo = "Cadastro de Áreas"
                PL1.Campo1 = "CodArea" ' Cod
                PL1.Campo2 = "Denominacao" ' Nome da Conta

                ' Areas are filtered by the lotação company P_EmpLotac.
                PL1.Sql = "CAD_AREA Where CodEmpresa='" & P_EmpLotac & "'"
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
                PL1.SqlOrdCod = "ORDER BY CodArea ASC"


            Case 12 'Atualiza tipos de contrato para o eSocial.
                'seleciona tipo de contrato TRCT/HomologNet
                PL1.Titulo = "Tipo de Contrato TRCT/HomologNet "
                PL1.Sql = "TPCTTRCT"

            Case 13
                'seleciona causas para o HomologNet
                PL1.Titulo = "Rescisão: causas para HomologNet "
                PL1.Sql = "TPAFHNET"

            Case 14
                'seleciona causas para o eSocial
                PL1.Titulo = "Rescisão: causas para o eSocial "
                PL1.Sql = "TPRSESOC"

        End Select

        PL1.Ativa()

    End Sub

    '-------------------------- 
    Private Sub cmdPrograma_Click() Handles cmdPrograma.Click
        ' Enrolls each checked row in the event loaded into oEve. It opens the log, loads the
        ' event, validates and saves each person, updates the progress bar, then cleans up. Errors
        ' jump to TrataErro and resume at since, so the cleanup and summary still run.
        On Error GoTo TrataErro
        Dim iCount As Integer, iCont As Integer, i As Short, iContin As Integer, j As Short
        Dim OpenDB As Short, sArq As String, lValue As Integer, sPars As String, sRetu As String
        Dim iFatC As Single

        ' An empty list stops here, before the log file is created; a list with no checked rows is
        ' reported only after the loop.
        If List1.ListCount = 0 Then
            MsgBox6("Nenhum Colaborador foi selecionado!", vbOKOnly + vbCritical, "Crítica")
            Exit Sub
        End If

        ' Progress share per row: 4 rows give 25, so the bar reads 25, 50, 75 and 100. Every row
        ' advances it, checked or not.
        iFatC = 100 / List1.ListCount
        iCont = 0
        iContin = 0

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' -1 marks that no log file is open yet, so the cleanup skips closing it if FreeFile6
        ' fails.
        ArqMsg = -1

        ArqMsg = FreeFile6()
        ' The log goes to the temporary directory and carries the station number in its name, so
        ' each station writes its own file. Output mode overwrites the previous run's log.
        sArq = CR77LibLogin.HSIS.DiretorioTemp & "PRT" & Format6(CR77LibLogin.HSIS.NroEstacao, "0000#") & ".LOG"
        FileOpen6(ArqMsg, sArq, OpenMode.Output)
        FilePrintLine6(ArqMsg, ("Ocorrencias Inclusão Coletiva de Participantes de Treinamento"))
        FilePrintLine6(ArqMsg, ("*------------------------------------------------------------"))

        FlagErro = False

        CR77LibView.CR_fSetProgresso("Inicializando...", 0, "", "", 0)

        ' Loads the event before the loop, because fConsisteInscricao reads oEve.DataInicio and
        ' oEve.DataTermino for every person.
        With oEve
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_evpCodCurso
            .CodEvento = T_evpCodEvento
            .TotalSet = False
            Call .MontaSet()
        End With

        For iCount = 1 To List1.ListCount
            ' List indexes are zero-based while the counter runs from 1, hence the -1.
            If List1.Selected(iCount - 1) Then
                iContin = iContin + 1

                sPars = List1.List(iCount - 1)
                i = InStr(sPars, "-")
                ' The matrícula is the text before the first hyphen and the name is the text
                ' between the first and second hyphens. For "123 - ANA LIMA  -  (Ativo)", i is 5
                ' and j is 17, so Mid takes 10 characters from position 6, giving " ANA LIMA ",
                ' trimmed to "ANA LIMA". A hyphen inside a name ends the name there.
                lNroMatric = Val(Trim(VB.Left(sPars, i - 1)))
                j = InStr(i + 1, sPars, "-")
                sNomeColab = Trim(Mid(sPars, i + 1, j - 1 - (i + 1)))

                ' The person code comes from ItemData and is published in T_evpCodPessoa, which
                ' fConsisteInscricao and SalvaProgr read.
                DT.lCodPess = (List1.ItemData(iCount - 1))
                T_evpCodPessoa = DT.lCodPess

                'Consiste Inscrição
                If fConsisteInscricao() Then
                    ' Only persons that pass every check are saved; rejected ones were already
                    ' logged.
                    SalvaProgr()
                End If

            End If

            iCont = iCont + 1
            CR77LibView.CR_fSetProgresso("Procesando", 1, "Inclusão Coletiva de Participantes de Treinamento...", _
                                          "", iCont * iFatC)
        Next iCount

        If iContin = 0 Then
            MsgBox6("Nenhum Colaborador foi selecionado!", vbOKOnly + vbCritical, "Crítica")
        End If

since:
        ' Cleanup shared by the normal path and the error path through Resume since.
        CR77Lib.CR_sResetProgresso()

        'alterada DB
        FileClose6(OpenDB)
        ' The log is closed before the summary form is shown.
        If ArqMsg <> -1 Then FileClose6(ArqMsg)

        If FlagErro Then
            ' Any rejection during the run opens the summary form modally with summary type 4.
            T_TRN.F_iTipoResumo = 4
            f76Resumo.Show(1, Nothing)
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' Resume since returns to the cleanup rather than to the failing line, so no further rows
        ' are processed after an error.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Executa Seleção Coletiva")
        Resume since

    End Sub
    '------------------

    Private Sub SalvaProgr()
        ' Writes the participant record for T_evpCodPessoa with the situation chosen in
        ' cbSituacao, then records the course in the person's curriculum.
        Dim i As Short, iC As Short
        Dim lsRet As String

        ' Passando o valor do Formulário para as variáveis
        With oEvePart
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_evpCodCurso
            .CodPessoa = T_evpCodPessoa
            .CodEvento = T_evpCodEvento
            ' The combo index is saved as the situation code, so it depends on the item order set
            ' in Form_Load, from 0 "Em Andamento" to 5 "Não Participou".
            .Situacao = cbSituacao.ListIndex
            .Conceito = ""
            .Habilitado = 0
            .DataImportacao = ""
            Call .Salva(1)

            ' Retorno above 2 is treated as an already existing enrollment and logged; otherwise
            ' the curriculum entry is added through T_f76RegCursoCurriculo.
            If .Retorno > 2 Then
                sMens = ("Erro - Programação já existente! (" & lNroMatric & " - " & sNomeColab & ")")
                FlagErro = True
                FilePrintLine6(ArqMsg, sMens)
            Else
                If Not T_f76RegCursoCurriculo(T_evpCodPessoa, _
                                                T_evpCodEvento, _
                                                T_evpCodCurso, 0, "") Then
                    GoTo contin
                End If

            End If
        End With

Contin:


    End Sub
    '-------------------------- 

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim iCount As Short

        ' Checks every row so cmdPrograma_Click processes them all.
        For iCount = 0 To List1.ListCount - 1
            List1.Selected(iCount) = True
        Next iCount

    End Sub
    ' FIM DE CMDSELTODOS_CLICK

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        '--------------------------------------------------------------------
        Dim sChave As String
        On Error GoTo ErrorHandler

        sChave = Button.Key

        ' Only the "SAI" toolbar key acts, closing the form; other keys do nothing.
        Select Case sChave
            Case "SAI"
                Unload6(Me)

        End Select
        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub
    '--------------------------------------------------------------------

    Private Sub Form_Load() Handles MyBase.Load
        '--------------------------------------------------------------------
        CR77Lib.setaHelpContextID(Me)

        On Error GoTo ErrorHandler
        ' Raises the library's active-process counter; Form_Unload lowers it again, so the two
        ' must stay paired.
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000000")

        Top = 1280
        Left = 5000

        ' Each data object gets the logged connection and database class before any query, since
        ' the selection and save routines run on them.
        With oSelRsc
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With oEve
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oCustoEve
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With oEvePart
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        '-----------------------------------------------------------
        'Preencher o Combo Situação
        cbSituacao.AddItem("Em Andamento")
        cbSituacao.AddItem("Concluído")
        cbSituacao.AddItem("Abandonado")
        cbSituacao.AddItem("Incompleto")
        cbSituacao.AddItem("Inscrito")
        cbSituacao.AddItem("Não Participou")
        ' Order matters here, because SalvaProgr stores the selected index as the situation code;
        ' the first item is selected by default.
        cbSituacao.ListIndex = 0

        'PREENCHE COMBO FILIAIS totais 3
        CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 3)
        'Preenchendo o combo TpPessoa
        CR77Lib.oModObj.CR_sCarregaTpPess(cbTpPes, 4)
        'Preenchendo o Combo Condição
        cbCond.AddItem("Igual a")
        cbCond.AddItem("Maior que")
        cbCond.AddItem("Menor que")
        cbCond.AddItem("Maior ou igual a")
        cbCond.AddItem("Menor ou igual a")
        cbCond.AddItem("Diferente de")
        ' The index of these operators is sent as Condicao in cmdExecSelec_Click, so their order
        ' must stay as written.
        cbCond.ListIndex = 0

        lblCdGrps.Caption = ""
        lblArea.Caption = ""

        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Seleção Coletiva")
        Unload6(Me)

    End Sub
    '--------------------------------------------------------------------

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        '--------------------------------------------------------------------
        On Error Resume Next

        'BS/93431
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        ' Pairs with the increment in Form_Load and runs under On Error Resume Next, so the
        ' counter is lowered even if an earlier statement fails.
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1

    End Sub
    '--------------------------------------------------------------------

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Rotina PickList: Executada ao ocorrer alteração do valor em Retorno1.
        '--------------------------------------------------------------------

        If Status = False Then
            ' Status False means the picklist closed without a choice, so only the cursor is
            ' reset.
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        ' Copies the chosen code to the field tied to the picklist index set in cmdPlist_Click;
        ' the GPS and area lookups also show the description from Retorno2. Indexes 1 to 5 and 12
        ' to 14 fill nothing here.
        Select Case Indice

            Case 0 '20508-GPS
                txCodGPS.Text = PL1.Retorno1
                lblCdGrps.Caption = PL1.Retorno2

            Case 6 'Tipo de Contrato
                txTpContr.Text = PL1.Retorno1

            Case 7 'Lotações Inicio
                txLotacI.Text = PL1.Retorno1

            Case 8 'Lotações Fim
                txLotacF.Text = PL1.Retorno1

            Case 9 'Cargos Início
                txCargoI.Text = PL1.Retorno1

            Case 10 'Cargos Final
                txCargoF.Text = PL1.Retorno1

            Case 11 'Área T70990
                ' The area code is kept in sArea as well as in the text box; cmdExecSelec_Click
                ' reads the text box.
                sArea = PL1.Retorno1
                txArea.Text = PL1.Retorno1
                lblArea.Caption = PL1.Retorno2

        End Select

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    '--------------------------------------------------------------------

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Reports picklist errors and resets the hourglass that cmdPlist_Click set.
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

End Class
