Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class f76TreinPorCargoImp

	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Dim CgcFormat As String = ""
    Dim CgcMask As String = ""

    Dim CPFFormat As String = ""
    Dim CpfMask As String = ""

    Dim InscrEstFormat As String = ""
    Dim InscrEstmask As String = ""

    Dim InscrMunFormat As String = ""
    Dim InscrMunmask As String = ""

	Private Sub cmdImprime_Click() Handles cmdImprime.Click

		On Error GoTo Trata_Erro

		Dim sMascara As String

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


		' The report manager must be logged on with the shared connection data before the
		' selection formula and report file are set.
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

		'filtros comuns
		sMascara = "{CES_CARGO.CodEmpresa} = '" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "'"
		' Quotes are doubled so the values stay valid inside the formula's string literals; the
		' empty entry also keeps rows whose course company is blank.
		sMascara = sMascara & " AND {TRN_CARGO_CURSO.tccCodEmpCurso} IN ['" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "', '']"

		'Selecao
		If (optOpc(1).Value = True) Then
			' Option 1 limits the report to the current cargo; Form_Load disables it when that
			' code is empty.
			sMascara = sMascara & " AND {CES_CARGO.CodCargo} = '" & Replace(T_TRN.T_tccCodCargo, "'", "''") & "'"
		End If

		'Passoj a fórmula
		Report1.SelectionFormula = sMascara

		Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
		'Passa o nome do relatório
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtcrcg", False, 0)
		'Dispara Relatório
		If Not Report1.Action(1) Then
			' A false result from Action shows the manager's own error code and message, not a
			' runtime error.
			Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
		End If
Sai:
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
' Runtime errors are shown and then resume at Sai, so the hourglass pointer is always reset.
Trata_Erro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
		Resume Sai
	End Sub

    Private Sub cmdTelaOK_Click() Handles cmdTelaOK.Click
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub


	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
        Call CR77LibView.CR_s76CenterForm(Me)

		' Option 0 is the default, which prints all cargos of the company.
		optOpc(0).Value = 1

		If T_TRN.T_tccCodCargo = "" Then
			optOpc(1).Enabled = False
		End If

		' A new manager replaces the one created with the field, then the preview title is set.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Treinamentos por Cargo")

	End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Report1 = Nothing
    End Sub

End Class
