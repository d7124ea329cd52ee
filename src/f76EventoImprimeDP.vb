' Prints a training event report through a report manager object. Loading the form sets up the
' toolbar and captions, and disables the second option when no event code is set. The toolbar's
' print button builds a filter on company, course and, for the second option, the listed event
' codes from shared globals. It then sets formulas, logs on the report and its subreports, and
' runs it.
Partial Friend Class f76EventoImprimeDP
    'Controles Order
    '************************************************
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    '************************************************

    Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios

    Private Sub sImprime()
        On Error GoTo Trata_Erro

        Dim i As Short
        Dim sSubRep As String = ""
        Dim sSelFml As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1.SubreportToChange = ""
        ' SubreportToChange is cleared so this logon targets the main report, not the last
        ' subreport chosen by an earlier print.
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        sSelFml = "{TRN_EVENTO.eveCodEmpresa} = '" & CR77Lib.P_EmpCurso & "'"
        sSelFml = sSelFml & " AND {TRN_EVENTO.eveCodCurso} = '" & T_TRN.T_eveCodCurso & "'"
        If optOpc(1).Value = True Then
            ' T_eveCodEvento is pasted inside the brackets as the list, so it must already hold
            ' quoted, comma separated codes.
            sSelFml = sSelFml & " AND {TRN_EVENTO.eveCodEvento} IN [" & T_TRN.T_eveCodEvento & "]"
        End If
        Report1.SelectionFormula = sSelFml

        ' Single quotes are doubled so the formula string literal stays closed; the last argument
        ' is the formula slot, 0 to 2.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'" & "", 0)
        Report1.SetFormula("TipoCusto= " & 0, 1)
        Report1.SetFormula("CustomID= '" & CR77LibLogin.HSIS.CustomID & "'", 2)

        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtevnt", False, 0)

        ' Read after ReportFileName is set; with no subreports the loop body never runs.
        For i = 0 To Report1.GetNSubreports - 1
            sSubRep = Report1.GetNthSubreportName(i)
            Report1.SubreportToChange = sSubRep
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Next

        ' A false result shows the manager's own error code and message instead of raising an
        ' error.
        If Not Report1.Action(1) Then
            Dim iResp As Short = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, VBLibrary.VBRUN.VbMsgBoxStyle.OKOnly + VBLibrary.VBRUN.VbMsgBoxStyle.Critical, "Impressão", 0)
        End If
Sair:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Dim iRespErro As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, VBLibrary.VBRUN.VbMsgBoxStyle.OKOnly + VBLibrary.VBRUN.VbMsgBoxStyle.Critical, "Impressão", 0)
        ' Clears the error and still restores the default pointer.
        Resume Sair
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select

        Exit Sub

TrataErro:
        Dim iResp As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, VBLibrary.VBRUN.VbMsgBoxStyle.OKOnly + VBLibrary.VBRUN.VbMsgBoxStyle.Critical, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        CR77LibView.CR_s76CenterForm(Me)

        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")

        If CR77LibLogin.HSIS.CustomID = "CST0068" Then
            Me.lblTitDesc.Caption = "Dispara relatórios de Ação de T&&D."
            Me.optOpc(0).Caption = "Agendas em Geral"
            Me.optOpc(1).Caption = "Agenda Selecionada"
        End If

        'Desabilita ou Habilita Opcao Selecionada
        If Trim(T_TRN.T_eveCodEvento) = "" Then
            ' Without an event code the filtered option would build an empty IN list.
            Me.optOpc(1).Enabled = False
        End If

        ' Replaces the instance from the field initializer before preview dimensions are set.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Agenda de Treinamento")
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1 = Nothing
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' InitializeComponents fills optOpc; index 0 is optOpc_001 and index 1 is optOpc_000.
        MyBase.New()

        'Init Array de Controles Order
        '************************************************
        InitializeComponents()
        '************************************************
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub
End Class
