' Takes a capacitation plan, a course code range and a date range from the form, checks them, and
' prints a report filtered on TRN_HIST_TREINAMENTO and TRN_EVENTO through Report1. The plan and
' both course fields share one pick list, PL1. cmdPlist_Click sets it up for the clicked button
' index and opens it, and PL1_Change writes the chosen values back into the fields for that same
' index. Form_Load creates Report1, and sImprime uses it when the toolbar's IMPRIME button is
' clicked. sImprime builds a selection formula and seven header formulas from the fields, logs the
' main report and each subreport onto the data source, then runs the report.
Partial Class f76RelatTreinCompleto
    ''' <summary>
    ''' Checks the plan, the initial course and then both dates, stopping at the first failure with
    ''' a message and focus on the related control. Any runtime error jumps to L1, which shows it
    ''' and resumes at L0, so the hourglass pointer set below is always restored.
    ''' </summary>
    Private Sub sImprime()

        Dim lSelectionFormula As String
        Dim J As Short
        Dim sFileName As String
        Dim d1 As Object
        Dim d2 As Object

        On Error GoTo L1

        sFileName = ""
        d1 = vbNullString
        d2 = vbNullString
        lSelectionFormula = ""

        If Trim(Me.txCodPlano.Text) = "" Then
            Call oErr.CR_Msg(490, 64, "Crítica")
            ' Item 3 is the plan pick-list button, matching the Case 3 branch in cmdPlist_Click.
            Me.cmdPList.Item(3).SetFocus()
            Exit Sub
        End If

        'verifica se faixa de Curso foi informada corretamente
        If Me.txCdCursoIn.Text = "" Then
            Call oErr.CR_Msg(407, 64, "Crítica")
            Me.cmdPList.Item(0).SetFocus()
            Exit Sub
        Else
            ' A blank final course takes the initial code, so initial C01 with no final gives the
            ' range C01 to C01.
            If Me.txCdCursoIn.Text <> "" And Me.txCdCursoFn.Text = "" Then
                Me.txCdCursoFn.Text = Me.txCdCursoIn.Text
            End If
        End If

        If Not IsDate(Me.txeDataInicio.Text) Then
            Call oErr.CR_Msg(22, 64, "Crítica")
            Me.txeDataInicio.SetFocus()
            Exit Sub
        End If

        If Not IsDate(Me.txeDataFinal.Text) Then
            Call oErr.CR_Msg(22, 64, "Crítica")
            Me.txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' DateDiff in days is negative only when the start comes after the end, so equal dates
        ' pass as a one-day range.
        If DateDiff("d", CDate(Me.txeDataInicio.Text), CDate(Me.txeDataFinal.Text)) < 0 Then
            Call oErr.CR_Msg(238, 16, "Crítica")
            Me.txeDataInicio.SetFocus()
            Exit Sub
        End If

        d1 = Me.txeDataInicio.Text
        d2 = Me.txeDataFinal.Text

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' This is cleared so the logon below applies to the main report and not to the last
        ' subreport the loop selected on an earlier print.
        Me.Report1.SubreportToChange = ""
        Me.Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        lSelectionFormula = "{TRN_HIST_TREINAMENTO.htrCodEmpresa} = '" & P_EmpCurso & "'"
        lSelectionFormula = Trim(lSelectionFormula) & " AND " & "{TRN_HIST_TREINAMENTO.htrCodPlanoCapacitacao} = '" & Me.txCodPlano.Text & "'"
        ' Version and revision go in without quotes, so they are compared as numbers; they are
        ' normally filled from the plan pick list.
        lSelectionFormula = Trim(lSelectionFormula) & " AND " & "{TRN_HIST_TREINAMENTO.htrVersaoPlano} = " & Me.txVersao.Text
        lSelectionFormula = Trim(lSelectionFormula) & " AND " & "{TRN_HIST_TREINAMENTO.htrRevisaoPlano} = " & Me.txRevisao.Text

        If Me.txCdCursoIn.Text <> "" Then
            ' Single quotes in course codes are doubled so they stay inside the quoted literal.
            lSelectionFormula = Trim(lSelectionFormula) & " AND {TRN_EVENTO.eveCodCurso} >= '" & Replace(Me.txCdCursoIn.Text, "'", "''") & "'"
            lSelectionFormula = Trim(lSelectionFormula) & " AND {TRN_EVENTO.eveCodCurso} <= '" & Replace(Me.txCdCursoFn.Text, "'", "''") & "'"
        End If

        ' The dates are split into Year, Month and Day so the formula compares against explicit
        ' Date values and not against the typed text.
        lSelectionFormula = Trim(lSelectionFormula) & " AND {TRN_EVENTO.eveDataInicio} in " & _
                        "Date(" & Year(d1) & "," & Month(d1) & "," & Day(d1) & ")" & " to " & " Date(" & Year(d2) & "," & Month(d2) & "," & Day(d2) & ")"

        Me.Report1.SelectionFormula = lSelectionFormula

        'PASSA PARAMETROS PARA FORMULA DO RELATORIO
        Me.Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        ' The period formulas get the text exactly as typed. The last SetFormula argument is a
        ' separate slot index, 0 through 6, one per formula.
        Me.Report1.SetFormula("PeriodoInic= '" & d1 & "'", 1)
        Me.Report1.SetFormula("PeriodoFim= '" & d2 & "'", 2)

        'verifica o tipo de curso: por disciplina ou não
        If T_TRN.T_Opcoes.CursoPorDisciplina = True Then
            Me.Report1.SetFormula("TipoDiscipl= 0", 3)
        Else
            Me.Report1.SetFormula("TipoDiscipl= 1", 3)
        End If
        ' The report header shows each course code and its description, joined by a hyphen.
        Me.Report1.SetFormula("CursoIn= '" & Replace(Me.txCdCursoIn.Text & "-" & Me.lblCursoInicial.Caption, "'", "''") & "'", 4)
        Me.Report1.SetFormula("CursoFn= '" & Replace(Me.txCdCursoFn.Text & "-" & Me.lblCursoFinal.Caption, "'", "''") & "'", 5)
        Me.Report1.SetFormula("PlanoVR= 'Plano: " & Me.txCodPlano.Text & _
                              "   Versão: " & Me.txVersao.text & _
                              "   Revisão: " & Me.txRevisao.Text & "'", 6)

        ' The file name has to be set before the loop, because the loop lists the subreports of
        ' this report file.
        Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rttrcp", False, 0)

        ' Each subreport needs its own logon. With no subreports, the range 0 to -1 skips the
        ' loop.
        For J = 0 To Me.Report1.GetNSubreports - 1
            sFileName = Me.Report1.GetNthSubreportName(J)
            Me.Report1.SubreportToChange = sFileName
            Me.Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Next

        ' CHAMA ROTINA COM ACTION
        If Not Me.Report1.Action(1) Then
            ' A False result from Action is reported with the report manager's own error code and
            ' message, and no exception is raised.
            Call oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, 16, "Impressão", 0)
        End If

L0:
        Me.MousePointer = 0
        Exit Sub

L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0

    End Sub

    ''' <summary>
    ''' Stores the index in PL1.Indice so PL1_Change knows which fields to fill. Indexes 0 and 1
    ''' both list courses, for the initial and final fields, and index 3 lists plans with version
    ''' and revision as extra columns. The hourglass set here is reset in PL1_Change.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        Dim sSQL As String

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'define acesso para banco das versões 3 e 7
        Me.PL1.DBClasse = HSIS.BDClasse
        Me.PL1.DBConexao = HSIS.BDConexao

        Me.PL1.Indice = Index
        Select Case Index

            Case 0, 1
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.crCompleto
                Me.PL1.Titulo = "Cursos"
                Me.PL1.Campo1 = "crsCodCurso"
                Me.PL1.Campo2 = "crsTituloCurso"
                ' Only courses of company P_EmpCurso whose crsHabilitado is 0 or Null are offered.
                Me.PL1.Sql = "TRN_CURSO WHERE crsCodEmpresa='" & P_EmpCurso & "'" & _
                            " AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
                Me.PL1.SqlOrdCod = "ORDER BY crsCodCurso ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"

            Case 3
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.crCompleto
                Me.PL1.Titulo = "Planos de Capacitação"
                Me.PL1.Campo1 = "capCodPlanoCapacitacao"
                Me.PL1.Campo2 = "capDenominacao"
                Me.PL1.Campo3 = "capVersao"
                Me.PL1.Campo4 = "capRevisao"
                sSQL = "TRN_PLANOCAP_HEADER "
                sSQL = sSQL & " WHERE capCodEmpresa='" & P_EmpCurso & "'"
                sSQL = sSQL & " AND capStatus=1"       'Somente PCAP homologados
                Me.PL1.Sql = sSQL
                Me.PL1.SqlOrdAlfa = "capDenominacao ASC"
                Me.PL1.SqlOrdCod = "capCodPlanoCapacitacao ASC"

        End Select

        Me.PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Picks the action by button Key: SAI unloads the form, IMPRIME prints, and any other key does
    ''' nothing.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L1

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select

        Exit Sub

L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    ''' <summary>
    ''' Creates Report1, which sImprime and Form_Unload use, and blanks the description labels
    ''' before any selection.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)

        Me.Top = 50
        Me.Left = 50

        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        ' The preview is set up using the caption of the form's title label.
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.lblTitulo.Caption)

        Me.lblCursoInicial.Caption = ""
        Me.lblCursoFinal.Caption = ""
        Me.lblPlano.Caption = ""

    End Sub

    ''' <summary>
    ''' Errors are ignored so that releasing Report1 cannot stop the form from unloading.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.Report1 = Nothing

    End Sub

    ''' <summary>
    ''' When Status is True, the pick-list returns are copied into the fields for the index set in
    ''' cmdPlist_Click; when it is False, those same fields are cleared. Other indexes leave every
    ''' field unchanged, but the pointer is still reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = True Then
            Select Case Indice
                Case 0
                    Me.txCdCursoIn.Text = Me.PL1.Retorno1
                    Me.lblCursoInicial.Caption = Me.PL1.Retorno2

                Case 1
                    Me.txCdCursoFn.Text = Me.PL1.Retorno1
                    Me.lblCursoFinal.Caption = Me.PL1.Retorno2

                Case 3
                    Me.txCodPlano.Text = Me.PL1.Retorno1
                    Me.lblPlano.Caption = Me.PL1.Retorno2
                    ' These two values feed the numeric version and revision comparisons in
                    ' sImprime's selection formula.
                    Me.txVersao.Text = Me.PL1.Retorno3
                    Me.txRevisao.Text = Me.PL1.Retorno4

            End Select
        Else
            Select Case Indice
                Case 0
                    Me.txCdCursoIn.Text = ""
                    Me.lblCursoInicial.Caption = ""
                Case 1
                    Me.txCdCursoFn.Text = ""
                    Me.lblCursoFinal.Caption = ""
                Case 3
                    Me.txCodPlano.Text = ""
                    Me.lblPlano.Caption = ""
                    Me.txVersao.Text = ""
                    Me.txRevisao.Text = ""
            End Select
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' Pick-list errors go to the shared error handler under the Picklist caption.
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

    End Sub

    Private Sub txCdCursoFn_Change() Handles txCdCursoFn.Change

        ' Clearing the code also clears its description, so the label never names a course that is
        ' no longer entered.
        If Trim(Me.txCdCursoFn.Text) = "" Then Me.lblCursoFinal.Caption = ""

    End Sub

    Private Sub txCdCursoFn_KeyPress(ByRef KeyAscii As Short) Handles txCdCursoFn.KeyPress

        ' On Enter (KeyAscii 13) with a code present, the description is looked up. An empty
        ' result shows a message but keeps the typed code.
        If KeyAscii = 13 And Trim(Me.txCdCursoFn.Text) <> "" Then
            Me.lblCursoFinal.Caption = T_Main.oTRNObj.TRN_fGetDescrCurso(Me.txCdCursoFn.Text)
            If Me.lblCursoFinal.Caption = "" Then
                Call oErr.CR_Msg(45, 16, "Crítica")
            End If
        End If

    End Sub

    Private Sub txCdCursoIn_Change() Handles txCdCursoIn.Change

        ' Same rule as the final-course field: a blank code blanks its description.
        If Trim(Me.txCdCursoIn.Text) = "" Then Me.lblCursoInicial.Caption = ""

    End Sub

    Private Sub txCdCursoIn_KeyPress(ByRef KeyAscii As Short) Handles txCdCursoIn.KeyPress

        ' Same Enter-key lookup as the final-course field, filling the initial course label.
        If KeyAscii = 13 And Trim(Me.txCdCursoIn.Text) <> "" Then
            Me.lblCursoInicial.Caption = T_Main.oTRNObj.TRN_fGetDescrCurso(Me.txCdCursoIn.Text)
            If Me.lblCursoInicial.Caption = "" Then
                Call oErr.CR_Msg(45, 16, "Crítica")
            End If
        End If

    End Sub

    Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus
        ' The mask is applied on focus and takes digits in a 2/2/4 slash pattern; sImprime still
        ' checks the result with IsDate.
        Me.txeDataFinal.Mask = "##/##/####"
    End Sub

    Private Sub txeDataInicio_GotFocus() Handles txeDataInicio.GotFocus
        ' Same mask as the final date, so both fields take digits in the same pattern.
        Me.txeDataInicio.Mask = "##/##/####"
    End Sub

End Class
