' Prints the course report from TRN_CURSO for the current company through a report manager object.
' Form_Load prepares the toolbar and title, and disables the current-course option when no course
' code is set. It also creates the manager. The toolbar's print button calls sImprime. sImprime
' builds the selection and formulas, logs on the main report and each subreport, then runs the
' report. Unloading releases the manager.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77Lib
Imports CR77LibView
Imports CR77LibLogin
Imports CRRelMgr80
Imports CR77LibRelats

Partial Friend Class f76CursoImprime
	Inherits VB6Form

	''' <summary>
	''' Form_Load replaces this instance, so sImprime depends on Form_Load having run.
	''' </summary>
	Private Report1 As New CRGerenciadorRelatorios
	Public optOpc As VB6ControlArray(Of VB6OptionButton)

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		optOpc = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optOpc_000, optOpc_001})
		Me.ObjectIsInitializing = False
	End Sub

	Private Sub sImprime()
		On Error GoTo TrataErro

		Dim sSubReportName As String
		Dim iSubReportNumber As Short
		Dim sSelForm As String

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

		' Clearing this makes the logon and formulas below target the main report rather than a
		' subreport selected by an earlier print.
		Report1.SubreportToChange = ""

		Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)


		' Option 1 restricts to the current course, with its single quotes doubled to keep the
		' literal intact. Otherwise only courses whose crsHabilitado is null or 0 are selected.
		sSelForm = "{TRN_CURSO.crsCodEmpresa} = '" & P_EmpCurso & "'"
		If optOpc.Item(1).Value = True Then
			' Só a Seleção Corrente
			sSelForm = sSelForm & " AND {TRN_CURSO.crsCodCurso} = '" & Replace(Trim(T_crsCodCurso), "'", "''") & "'"
		Else
			sSelForm = sSelForm & " AND (IsNull({TRN_CURSO.crsHabilitado}) or {TRN_CURSO.crsHabilitado} = 0)"
		End If

		Report1.SelectionFormula = sSelForm

		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
		If T_Opcoes.CursoPorDisciplina = True Then
			Report1.SetFormula("TipoDiscipl= 0", 3)
		Else
			Report1.SetFormula("TipoDiscipl= 1", 3)
		End If

		' Verifica Qual customização está sendo utilizada
		Report1.SetFormula("CustomID= '" & HSIS.CustomID & "'", 4)

		Report1.ReportFileName = CR_f76MontaNomeExterno("rtcurs", False, 0)

		' Neste bloco de comandos é executado um processo para imprimir os SubReports ligados ao relatório principal
		For iSubReportNumber = 0 To Report1.GetNSubreports - 1
			sSubReportName = Report1.GetNthSubreportName(iSubReportNumber)
			' Re-loga dentro do subreport
			Report1.SubreportToChange = sSubReportName
			'Re-define o Logon no subReport
			Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		Next iSubReportNumber

		' A failed Action reports the manager's own code and message; runtime errors go to
		' TrataErro, and both paths restore the pointer at FimErro.
		If Not Report1.Action(1) Then
            oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
        End If

FimErro:
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
		Resume FimErro
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataErro

		Select Case button.Key
			Case "SAI" : VB6Methods.Unload6(Me)
			Case "IMPRIME" : Call sImprime()
		End Select

		Exit Sub
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		Call CR_s76CenterForm(Me)

		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")

		If HSIS.CustomID = "CST0068" Then
			Me.Caption = "Ação de T&D"
			lblTitDesc.Caption = "Emissão do relatório de Ação de T&&D"
		End If

		' A blank code leaves nothing to select, so the current-course option cannot be chosen.
		If Trim(T_crsCodCurso) = "" Then
			optOpc(1).Enabled = False
		End If

		Report1 = New CRGerenciadorRelatorios
		Call CR_s77SetRPreviewDim(Report1, "Cadastro de Cursos")
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

		Report1 = Nothing
	End Sub
End Class
