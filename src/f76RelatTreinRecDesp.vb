' Collects a date range, an optional training-account range and an account type, validates them,
' and prints a report through the report manager held in Report1. Form_Load fills the type combo
' and creates Report1. The pick list PL1, opened by the cmdPLst buttons, and the Enter key in the
' account boxes fill each account number and its description label. The toolbar's IMPRIME button
' calls sImprime, which builds the selection and named formulas, logs the main report and every
' subreport on to the server, and runs the report.
Imports VB6 = VBLibrary

Partial Friend Class f76RelatTreinRecDesp
    Inherits VB6.VB6Form

    ''' <summary>
    ''' Replaced by a fresh instance in Form_Load and set to Nothing in Form_Unload.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VB6.VB6ControlArray(Of VB6.VB6CommandButton)(New VB6.VB6CommandButton() {cmdPLst_001, cmdPLst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Every validation failure shows a message, focuses the offending field and exits before the
    ''' report is touched, so nothing prints on bad input.
    ''' </summary>
    Private Sub sImprime()

On Error GoTo Trata_Erro

Dim i As Short
Dim s_Report As String = ""
Dim s_Formula As String = ""
Dim p_dtInicio As Object = Nothing
Dim p_dtFim As Object = Nothing
''VERIFICA CRITICA DE DATAS
    If Not VB6.VB6Methods.IsDate6(txeDataInicio.Text) Then
        oErr.CR_Msg(22, vbInformation, "Crítica")
        txeDataInicio.SetFocus()
        Exit Sub
    End If
    If Not VB6.VB6Methods.IsDate6(txeDataFinal.Text) Then
        oErr.CR_Msg(22, vbInformation, "Crítica")
        txeDataFinal.SetFocus()
        Exit Sub
    End If
''VERIFICA PERIODO
    If VB6.VB6VariantMethods.DateDiff6("d", txeDataInicio.Text, txeDataFinal.Text, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
        oErr.CR_Msg(238, vbCritical, "Crítica")
        txeDataInicio.SetFocus()
        Exit Sub
    End If
    p_dtInicio = txeDataInicio.Text
    p_dtFim = txeDataFinal.Text
    ' A final account without an initial one is refused. An initial account alone is allowed and
    ' is copied to the final account further down.
    If txContaI.Text = "" And txContaF.Text <> "" Then
        oErr.CR_Msg(24, vbInformation, "Crítica")
        cmdPLst(0).SetFocus()
        Exit Sub
    End If
    If txContaI.Text <> "" Then
        If Not VB6.VB6Methods.IsNumeric6(txContaI.Text) Then
            oErr.CR_Msg(168, vbCritical, "Crítica")
            txContaI.SetFocus()
            Exit Sub

        End If
    End If
    ''VERIFICA SE CONTA FINAL EXISTE
    If txContaI.Text <> "" And txContaF.Text = "" Then
        ' For example, an initial account of 120 with an empty final account filters 120 to 120,
        ' which is that single account.
        txContaF.Text = txContaI.Text
        lblContaFinal.Caption = lblContaInicial.Caption
    End If
    If txContaF.Text <> "" Then
        If Not VB6.VB6Methods.IsNumeric6(txContaF.Text) Then
            oErr.CR_Msg(168, vbCritical, "Crítica")
            txContaF.SetFocus()
            Exit Sub

        End If
    End If
    ' The hourglass is restored at TERMINO on both the normal path and the error path.
    Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
    ' An empty SubreportToChange makes this logon apply to the main report. The loop below then
    ' logs on each subreport.
    Report1.SubreportToChange = ""
    Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

    '' PRIMEIRA PARTE DA FORMULA
    s_Formula = "{TRN_EVENTO.eveCodEmpresa} = '" & P_EmpCurso & "'"
    ' The dates are split into Year, Month and Day so the formula receives Date(Y,M,D) regardless
    ' of the text format. The "in ... to ..." range includes both end dates.
    s_Formula = s_Formula & " AND {TRN_EVENTO.eveDataTermino} in Date(" & Year(p_dtInicio) & "," & Month(p_dtInicio) & "," & Day(p_dtInicio) & ") to  Date(" & Year(p_dtFim) & "," & Month(p_dtFim) & "," & Day(p_dtFim) & ")"
    If txContaI.Text <> "" Then
        ' The account numbers are appended unquoted as numeric comparisons, and both were checked
        ' with IsNumeric6 above.
        s_Formula = s_Formula & " AND {TRN_CUSTO_EVENTO.tceNroLancamento} >=" & txContaI.Text
        s_Formula = s_Formula & " AND {TRN_CUSTO_EVENTO.tceNroLancamento} <=" & txContaF.Text
    End If
    ''SE NAO FOR NULO E DIFERENTE TODAS
    If cbTpConta.ListIndex = 0 Then
        s_Formula = s_Formula & " AND {TRN_CUSTO_EVENTO.tceTipoLancamento} = 'D'"
    ElseIf cbTpConta.ListIndex = 1 Then
        s_Formula = s_Formula & " AND {TRN_CUSTO_EVENTO.tceTipoLancamento} = 'R'"
    End If
    Report1.SelectionFormula = s_Formula
    ' Apostrophes in the company name are doubled so they cannot end the quoted string literal
    ' early.
    Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
    Report1.SetFormula("PeriodoI= '" & p_dtInicio & "'", 1)
    Report1.SetFormula("PeriodoF= '" & p_dtFim & "'", 2)
    Report1.SetFormula("Conta1= " & txContaI.Text, 3)
    Report1.SetFormula("Conta2= " & txContaF.Text, 4)
    ''VARIÁVEL PARA O SUBREPORT
    If cbTpConta.ListIndex = 0 Then
        Report1.SetFormula("TpRel= 1", 5)
    ElseIf cbTpConta.ListIndex = 1 Then
        Report1.SetFormula("TpRel= 2", 5)
    Else
        Report1.SetFormula("TpRel= 3", 5)
    End If
    ' The file name is assigned before the loop because the subreport count and names are read
    ' from the loaded report.
    Report1.ReportFileName = CR_f76MontaNomeExterno("rtdrtr", False, 0)
    For i = 0 To Report1.GetNSubreports() - 1
        s_Report = Report1.GetNthSubreportName(i)
        Report1.SubreportToChange = s_Report
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
    Next

    ' When Action(1) returns False, the manager's own error code and message are shown.
    If Not Report1.Action(1) Then
        i = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
    End If

TERMINO:
    Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Trata_Erro:

    ' Any runtime error is reported, and Resume TERMINO resets the cursor.
    i = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
    Resume TERMINO
End Sub

''' <summary>
''' Both buttons open the same training-account list. Index travels back in PL1_Change as Indice,
''' which picks the field to fill. The hourglass set here is reset in PL1_Change.
''' </summary>
Private Sub cmdPLst_Click(ByRef Index As Short)
    Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
    PL1.DBClasse = HSIS.BDClasse
    PL1.DBConexao = HSIS.BDConexao
    PL1.Indice = Index

    Select Case Index
        Case 0, 1
            PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickOK
            PL1.Titulo = "Contas Treinamento"
            PL1.Campo1 = "tctNroLancamento"
            PL1.Campo2 = "tctDescricao"
            PL1.Sql = "TRN_CONTA_TREINAMENTO"
            PL1.SqlOrdCod = "ORDER BY tctNroLancamento ASC"
            PL1.SqlOrdAlfa = "ORDER BY tctDescricao ASC"

    End Select
    PL1.Ativa()
End Sub


Private Sub CRTBAR1_Clicado(ByVal button As VB6.VB6Button) Handles CRTBAR1.Clicado
On Error GoTo Trata_Erro
    ' Errors raised while dispatching a toolbar key are reported under "Operação".
    Select Case button.Key
        Case "SAI"
            VB6.VB6Methods.Unload6(Me)
        Case "IMPRIME"
            sImprime()

    End Select

    Exit Sub
Trata_Erro:
    Dim i As Short
    i = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
End Sub

Private Sub Form_Load() Handles MyBase.Load
    Call setaHelpContextID(Me)
    Me.Top = 50
    Me.Left = 50
    CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("0000001")
    Report1 = New CRRelMgr80.CRGerenciadorRelatorios
    CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)
    lblContaInicial.Caption = ""
    lblContaFinal.Caption = ""
    ' The order of these items fixes the ListIndex values that sImprime tests, and the default
    ' selection is Despesa.
    cbTpConta.AddItem("Despesa", -1)
    cbTpConta.AddItem("Receita", -1)
    cbTpConta.AddItem("Geral", -1)
    cbTpConta.ListIndex = 0
End Sub

Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    On Error Resume Next
    Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
    Report1 = Nothing

End Sub

Private Sub PL1_Change(ByVal Indice As Short, ByVal status As Boolean) Handles PL1.Change
    ' When the pick returns False, the matching account number and description are cleared instead
    ' of filled.
    If status = False Then
        Select Case Indice
            Case 0
                txContaI.Text = ""
                lblContaInicial.Caption = ""
            Case 1
                txContaF.Text = ""
                lblContaFinal.Caption = ""

        End Select
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
    End If
    Select Case Indice
        Case 0
            ' Retorno1 holds the account number and Retorno2 its description, matching Campo1 and
            ' Campo2 set in cmdPLst_Click.
            txContaI.Text = PL1.Retorno1
            lblContaInicial.Caption = PL1.Retorno2
        Case 1
            txContaF.Text = PL1.Retorno1
            lblContaFinal.Caption = PL1.Retorno2
    End Select
    Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
End Sub

Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
    oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
End Sub

Private Sub txContaF_KeyPress(ByRef KeyAscii As Short) Handles txContaF.KeyPress
    ' Enter validates the number and looks up its description. An empty description is taken to
    ' mean the account does not exist.
    If KeyAscii = 13 Then
        If Not VB6.VB6Methods.IsNumeric6(txContaF.Text) Then
            oErr.CR_Msg(168, vbCritical, "Crítica")
            txContaF.SetFocus()
            Exit Sub
        End If
        lblContaFinal.Caption = T_TRN.T_fBuscaContaTrein(txContaF.Text)
        If lblContaFinal.Caption = "" Then
            VB6.VB6Methods.MsgBox6("Conta inexistente!", vbCritical, "Crítica")
        End If
    End If
End Sub

Private Sub txContaI_KeyPress(ByRef KeyAscii As Short) Handles txContaI.KeyPress
    If KeyAscii = 13 Then
        ' Setting KeyAscii to zero consumes the Enter key here. The final-account handler does not
        ' do this.
        KeyAscii = 0
        If Not VB6.VB6Methods.IsNumeric6(txContaI.Text) Then
            oErr.CR_Msg(168, vbCritical, "Crítica")
            txContaI.SetFocus()
            Exit Sub
        End If
        lblContaInicial.Caption = T_TRN.T_fBuscaContaTrein(txContaI.Text)
        If lblContaInicial.Caption = "" Then
            VB6.VB6Methods.MsgBox6("Conta inexistente!", vbCritical, "Crítica")
        End If
    End If
End Sub

Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus
    ' The date mask is applied only when the field gains focus.
    txeDataFinal.Mask = "##/##/####"
End Sub

Private Sub txeDataInicio_GotFocus() Handles txeDataInicio.GotFocus
    txeDataInicio.Mask = "##/##/####"
End Sub

Private Sub txContaF_Change() Handles txContaF.Change
    ' Emptying the number also clears its description, so no stale label stays beside an empty
    ' box.
    If Trim(txContaF.Text) = "" Then
        lblContaFinal.Caption = ""
    End If
End Sub

Private Sub txContaI_Change() Handles txContaI.Change
    If Trim(txContaI.Text) = "" Then
        lblContaInicial.Caption = ""
    End If
End Sub
End Class
