' Prints the event report for the current company and course, for either all events or only the
' current one. Form_Load sets up the toolbar and option captions, disables the single-event option
' when there is no event code, and creates the report manager. The toolbar sends "IMPRIME" to
' sImprime and "SAI" to unload. sImprime builds the selection and formulas, logs on to the main
' report and each subreport, then runs the report. Form_Unload releases the report manager.
Option Strict Off
Option Explicit On

Imports CRToolBar80
Imports CRRelMgr80
Imports CR77LibView
Imports CR77LibRelats
Imports CR77Lib
Imports CR77LibLogin


Partial Friend Class f76EventoImprime
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Replaced with a new instance in Form_Load and set to Nothing in Form_Unload.
	''' </summary>
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Any runtime error jumps to TrataErro, shows the message, then resumes at FechaTratamento so
	''' the cursor is always restored.
	''' </summary>
	Private Sub sImprime()
		
		On Error GoTo TrataErro
		
        Dim lNomSubRel As String = ""
        Dim sFormula As String = ""

        Dim wcont As Short
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With Report1
			' An empty SubreportToChange makes the following LogOnServer apply to the main report.
			' The loop below changes this value.
			.SubreportToChange = ""
            .LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

            'Preenche parâmetro de seleção
            '-------------------------------
            sFormula = "{TRN_EVENTO.eveCodEmpresa} = '" & Replace(P_EmpCurso, "'", "''") & "'"
            ' Single quotes are doubled inside each literal, so a code of A'B becomes 'A''B' in
            ' the formula.
            sFormula = sFormula & " AND {TRN_EVENTO.eveCodCurso} = '" & Replace(T_TRN.T_eveCodCurso, "'", "''") & "'"

            ' Index 1 is optOpc_000, because of the order used to build the array in
            ' InitializeComponents.
            If optOpc(1).Value Then 'Específica
                sFormula = sFormula & " AND {TRN_EVENTO.eveCodEvento} = '" & Replace(T_TRN.T_eveCodEvento, "'", "''") & "'"
            End If
            .SelectionFormula = sFormula

            'Passa os parâmetros para o relatório
            '-------------------------------------
            .SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'" & "", 0)
            .SetFormula("TipoCusto= 0", 1)
            .SetFormula("CustomID= '" & Replace(HSIS.CustomID, "'", "''") & "'", 2)

            'Define parametros de chamada do relatorio e chama rotina de preparação do relatório
            '-----------------------------------------------------------------------------
            .ReportFileName = CR_f76MontaNomeExterno("rtevnt", False, 0)

            ' Each subreport is selected by name before LogOnServer, so every one gets the same
            ' credentials. When there are no subreports, the loop does not run.
            For wcont = 0 To .GetNSubreports - 1 Step 1

                lNomSubRel = .GetNthSubreportName(wcont)
                .SubreportToChange = lNomSubRel
                .LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

            Next wcont

			
			' When Action returns False, the manager's own CodErro and MsgErro are shown instead
			' of raising an error.
			If Not .Action(1) Then
                oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
			End If
			
		End With
		
' Both the normal path and the error handler end here.
FechaTratamento: 
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		
		Exit Sub
TrataErro: 
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume FechaTratamento

	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        ' Keys other than "SAI" and "IMPRIME" are ignored.
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
        Exit Sub
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)

		'Posiciona o F-Toolbar
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")


        'Para este cliente, pode disparar impressao de relatorios de Acao de RH,
        'Ao inves de treinamento
        '-------------------------------------------------------------------------------
        If HSIS.CustomID = "CST0068" Then
            lblTitDesc.Caption = "Dispara relatórios de Ação de T&&D."
            optOpc(0).Caption = "Agendas em Geral"
            optOpc(1).Caption = "Agenda Selecionada"
        End If

        'Se não houver agenda, não pode imprimir nada
        '--------------------------------------------
        If Trim(T_TRN.T_eveCodEvento) = "" Then
            ' With no current event code, only the all-events option can be used, so the event
            ' filter is never built from a blank code.
            optOpc(1).Enabled = False
        End If


        'Inicializa rotinas relacionadas a servidor de relatórios de apresentação
        '------------------------------------------------------------------------
        Report1 = New CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Agenda de Treinamento")

	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		' Errors are ignored so that unloading still completes.
		On Error Resume Next
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Report1 = Nothing
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
End Class
