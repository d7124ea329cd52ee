' A report form that takes a training plan, a date range and an optional range of lotação codes,
' checks them, and prints a summary report through the Report1 manager. The shared picklist PL1
' fills the plan and lotação fields: cmdPLst_Click configures it and stores the button index, and
' PL1_Change uses that index to write the chosen values back. The toolbar's IMPRIME key calls
' sImprime, which builds the selection formula and the header formulas and then runs the report.
' Report1 is created again in Form_Load and released in Form_Unload.
Partial Friend Class f76RelatTreinResumo
	Inherits VBLibrary.VB6Form
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
    ''' <summary>
    ''' Checks run in this order: plan, start date, end date, date order, lotação pair. Each failure
    ''' shows a message, moves focus and exits before the hourglass is set, so the pointer needs no
    ''' reset on those paths.
    ''' </summary>
    Private Sub sImprime()
        On Error GoTo Erro_Prepara

        Dim numreports As Short
        Dim strCrystalReportCode As String
        Dim lulen As Short
        Dim formulastr As String
        Dim strreport As String

        Dim DataInicio As Object
        Dim DataFinal As Object


        strCrystalReportCode = ""
        strreport = ""
        DataInicio = Nothing
        DataFinal = Nothing

        ' Focus goes to picker button 3, which opens the plan picklist, rather than to the
        ' read-only plan field.
        If Trim(txCodPlano.Text) = "" Then
            CR77Lib.oErr.CR_Msg(490, 64, "Crítica")
            cmdPLst(3).SetFocus()
            Exit Sub
        End If
        If VBLibrary.VB6Methods.IsDate6(txeDataInicio.Text) = False Then
			Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
			txeDataInicio.SetFocus()
			Exit Sub
        End If
        If VBLibrary.VB6Methods.IsDate6(txeDataFinal.Text) = False Then
            Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        ' The day difference runs from start to end, so a start one day after the end gives -1 and
        ' is rejected. Equal dates give 0 and pass.
        If VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicio.Text, txeDataFinal.Text, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
            CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If

        DataInicio = txeDataInicio.Text
        DataFinal = txeDataFinal.Text

        ' The lotação bounds must be both empty or both filled. This check and the next one focus
        ' the picker for whichever side is missing.
        If txLotacI.Text = "" And txLotacF.Text <> "" Then
            Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
            cmdPLst(0).SetFocus()
            Exit Sub
        End If
        If txLotacI.Text <> "" And txLotacF.Text = "" Then
            CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
            cmdPLst(1).SetFocus()
            Exit Sub
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Clearing SubreportToChange makes the next LogOnServer apply to the main report, not to
        ' the last subreport the loop below selected on a previous print.
        Report1.SubreportToChange = ""

        '--------------------------------------------------------------
        '***** OBTEM A FORMULA DE SELEÇÃO ***************************
        '--------------------------------------------------------------
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        ' Single quotes are doubled so the value stays inside its quoted literal. Version and
        ' revision are appended unquoted and are compared as numbers.
        formulastr = "{TRN_HIST_TREINAMENTO.htrCodEmpresa} = '" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
        formulastr = formulastr & " AND {TRN_HIST_TREINAMENTO.htrCodPlanoCapacitacao} = '" & Replace(txCodPlano.Text, "'", "''") & "'"
        formulastr = formulastr & " AND {TRN_HIST_TREINAMENTO.htrVersaoPlano} = " & txVersao.Text
        formulastr = formulastr & " AND {TRN_HIST_TREINAMENTO.htrRevisaoPlano} = " & txRevisao.Text

        ' The checkbox decides whether the range filters the event start date or its end date. It
        ' is checked by default in Form_Load. The range includes both ends, and Date(y,m,d) is
        ' built from CDate parts, so the formula does not depend on how the date text is
        ' formatted.
        If chkData.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            formulastr = formulastr & " AND {TRN_EVENTO.eveDataInicio} in Date(" & Year(CDate(DataInicio)) & "," & Month(CDate(DataInicio)) & "," & Day(CDate(DataInicio)) & ") to  Date(" & Year(CDate(DataFinal)) & "," & Month(CDate(DataFinal)) & "," & Day(CDate(DataFinal)) & ")"
        Else
            formulastr = formulastr & " AND {TRN_EVENTO.eveDataTermino} in Date(" & Year(CDate(DataInicio)) & "," & Month(CDate(DataInicio)) & "," & Day(CDate(DataInicio)) & ") to  Date(" & Year(CDate(DataFinal)) & "," & Month(CDate(DataFinal)) & "," & Day(CDate(DataFinal)) & ")"
        End If

        ' Only the lower bound is tested here, because the validation above guarantees the upper
        ' bound is filled too. The codes are compared as strings.
        If txLotacI.Text <> "" Then
            formulastr = formulastr & " AND {TRN_HIST_TREINAMENTO.htrCodLotacao} >='" & Replace(txLotacI.Text, "'", "''") & "'"
            formulastr = formulastr & " AND {TRN_HIST_TREINAMENTO.htrCodLotacao} <='" & Replace(txLotacF.Text, "'", "''") & "'"
        End If

        '*** Definição/Atribuição das fórmulas de cabeçalho do Relatório (TODA PARAMETRIZAÇÃO DEVE SER FEITA NESTE MODULO) *****
        Report1.SelectionFormula = formulastr

        ' The second argument numbers the header formulas from 0 to 5.
        Report1.SetFormula("NomEmpr= '" + Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") + "'", 0)
        Report1.SetFormula("PeriodoInic= '" & DataInicio & "'", 1)
        Report1.SetFormula("PeriodoFim= '" & DataFinal & "'", 2)

        ' With no lotação range, both captions are empty and the header shows only "-".
        Report1.SetFormula("LotInic= '" & Replace(txLotacI.Text & "-" & lblLotacInicial.Caption, "'", "''") & "'", 3)
        Report1.SetFormula("LotFinal= '" & Replace(txLotacF.Text & "-" & lblLotacFinal.Caption, "'", "''") & "'", 4)
        Report1.SetFormula("PlanoVR= 'Plano: " & txCodPlano.Text & "   Versão: " & txVersao.Text & "   Revisão: " & txRevisao.Text & "'", 5)

        '--------------------------------------------------------------

        '--------------------------------------------------------------
        'USA A FUNÇÃO QUE RETORNA O NOME DO RPT
        '--------------------------------------------------------------
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rttrrs", False, 0)

        '***** OBTEM O NOME DO RPT PRINCIPAL ************************************
        numreports = Report1.GetNSubreports

        '***** SETA O NOME DO SUBREPORT ************
        For lulen = 0 To numreports - 1
            ' Subreport names can only be read after ReportFileName is set. Each subreport is
            ' selected and logged on with the same connection data as the main report.
            strCrystalReportCode = Report1.GetNthSubreportName(lulen)
            Report1.SubreportToChange = strCrystalReportCode
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Next lulen

        '***** SELECIONA AS AREAS/SECOES QUE SERÃO IMPRESSAS ********
        If Report1.Action(1) = False Then
            Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

Fim_Prepara:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any runtime error is shown, then execution resumes at Fim_Prepara so the pointer is restored.
Erro_Prepara:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Fim_Prepara
    End Sub


    ''' <summary>
    ''' PL1 is a single picklist shared by several buttons. The Index is stored in PL1.Indice so
    ''' PL1_Change knows which fields to fill. Buttons 0 and 1 list enabled lotações
    ''' (lotHabilitado=0) of the company. Button 3 lists plans with status 1 and returns four
    ''' columns.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim auxstr As String = ""

        ' The hourglass is reset in PL1_Change on both of its branches.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        PL1.Indice = Index

        Select Case Index

            Case 0, 1
                PL1.Tipo = 0
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "'" & " AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"


            Case 3
                PL1.Tipo = 0
                PL1.Titulo = "Planos de Capacitação"
                PL1.Campo1 = "capCodPlanoCapacitacao"
                PL1.Campo2 = "capDenominacao"
                PL1.Campo3 = "capVersao"
                PL1.Campo4 = "capRevisao"
                auxstr = "TRN_PLANOCAP_HEADER "
                auxstr = auxstr & " WHERE capCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"

                auxstr = auxstr & " AND capStatus=1"
                PL1.Sql = auxstr
                PL1.SqlOrdAlfa = "capDenominacao ASC"
                PL1.SqlOrdCod = "capCodPlanoCapacitacao ASC"
        End Select

        PL1.Ativa()
    End Sub
	
    ''' <summary>
    ''' There is no Resume after the handler. The error is shown and the Sub ends.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_TB

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"
                sImprime()
        End Select


        Exit Sub

Erro_TB:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)




    End Sub
    ''' <summary>
    ''' Report1 is created anew here and given preview dimensions taken from the form title.
    ''' Captions start blank so no stale lotação or plan names appear in the report header.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        'Initial Top/Left
        Top = 10
        Left = 10

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)

        lblLotacInicial.Caption = ""
        lblLotacFinal.Caption = ""
        lblPlano.Caption = ""
        chkData.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
    End Sub
    ''' <summary>
    ''' Errors are ignored so the unload always proceeds, and Report1 is released.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Report1 = Nothing
    End Sub
	
    ''' <summary>
    ''' When Status is False, the fields of the picker named by Indice are cleared. Otherwise the
    ''' Retorno values are copied in. Each Indice matches the button index set in cmdPLst_Click.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Select Case Indice
                Case 0
                    txLotacI.Text = ""
                    lblLotacInicial.Caption = ""
                Case 1
                    txLotacF.Text = ""
                    lblLotacFinal.Caption = ""

                Case 3
                    txCodPlano.Text = ""
                    lblPlano.Caption = ""
                    txVersao.Text = ""
                    txRevisao.Text = ""


            End Select
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Else
            Select Case Indice
                Case 0
                    txLotacI.Text = PL1.Retorno1
                    lblLotacInicial.Caption = PL1.Retorno2
                Case 1
                    txLotacF.Text = PL1.Retorno1
                    lblLotacFinal.Caption = PL1.Retorno2

                ' The plan pick fills version and revision as well, and sImprime places both
                ' directly into the formula.
                Case 3
                    txCodPlano.Text = PL1.Retorno1
                    lblPlano.Caption = PL1.Retorno2
                    txVersao.Text = PL1.Retorno3
                    txRevisao.Text = PL1.Retorno4


            End Select
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub
	
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub
	
	Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus
		' The mask is applied only when the field gains focus.
		txeDataFinal.Mask = "##/##/####"
	End Sub
	
	Private Sub txeDataInicio_GotFocus() Handles txeDataInicio.GotFocus
		txeDataInicio.Mask = "##/##/####"
	End Sub
	
    Private Sub txLotacF_Change() Handles txLotacF.Change
        ' Blanking the code also blanks the name, so the report header cannot pair an empty code
        ' with an old name.
        If Trim(txLotacF.Text) = "" Then
            lblLotacFinal.Caption = ""
        End If
    End Sub

    Private Sub txLotacF_KeyPress(ByRef KeyAscii As Short) Handles txLotacF.KeyPress
        ' On Enter, the typed code is looked up. An empty name means the code was not found: a
        ' message is shown, but the typed code is kept.
        If KeyAscii = System.Windows.Forms.Keys.Return Then

            If Trim(txLotacF.Text) <> "" Then
                lblLotacFinal.Caption = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, txLotacF.Text)
                If lblLotacFinal.Caption = "" Then
                    CR77Lib.oErr.CR_Msg(311, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    Private Sub txLotacI_Change() Handles txLotacI.Change
        ' Same rule as txLotacF_Change, for the lower bound.
        If Trim(txLotacI.Text) = "" Then
            lblLotacInicial.Caption = ""
        End If
    End Sub

    Private Sub txLotacI_KeyPress(ByRef KeyAscii As Short) Handles txLotacI.KeyPress
        ' Same lookup as txLotacF_KeyPress, for the lower bound.
        If KeyAscii = System.Windows.Forms.Keys.Return Then

            If Trim(txLotacI.Text) <> "" Then
                lblLotacInicial.Caption = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, txLotacI.Text)
                If lblLotacInicial.Caption = "" Then
                    CR77Lib.oErr.CR_Msg(311, 16, "Crítica")
                End If
            End If
        End If
    End Sub
End Class
