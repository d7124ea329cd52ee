' Prints the library collection report through a report manager object, either for every record or
' for one work code. Loading the form selects the full-listing option and builds the report
' object. The print button then logs on, sets the filter and company-name formula, and runs the
' report.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary
Friend Class f76AcervoImprime
	Inherits VB6.VB6Form
	
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	Private Sub cmdImprime_Click() Handles cmdImprime.Click
		Dim w As Short
		On Error GoTo Trata_Erro
		
		Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
		
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		
		' Clearing first stops a filter from an earlier click surviving when the full listing is
		' chosen.
		Report1.SelectionFormula = ""
		
		If optOpc(1).Value = True Then
			Report1.SelectionFormula = "{TRN_BIB_ACERVO.bibCodObra} = " & T_bibCodObra
		End If
        ' Doubling quotes turns O'Neil into O''Neil, keeping the formula literal closed.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
		
        Report1.ReportFileName = CR_f76MontaNomeExterno("rtacer", False, 0)
		
        ' A False result shows the manager's own error; runtime errors jump to Trata_Erro, and
        ' both paths reach Trata_Sai to restore the cursor.
        If Not Report1.Action(1) Then
            w = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
		
Trata_Sai: 
		Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
Trata_Erro: 
        w = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume Trata_Sai
		
	End Sub
	
	Private Sub cmdTelaOK_Click() Handles cmdTelaOK.Click
		VB6.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
		
		optOpc(0).Value = True
		' A zero work code leaves no single work to print.
		If T_bibCodObra = 0 Then
			optOpc(1).Enabled = False
		End If
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, "Cadastro do Acervo da Biblioteca")
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
		
		Report1 = Nothing
		
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault

	End Sub
End Class
