''' <summary>
''' Prints a report over TRN_CARGO_CURSO, optionally limited to one code. Form_Load centers the
''' form, sets up the toolbar, defaults the first option and disables the second when
''' T_TRN.T_tccCodCargo is empty. The toolbar's IMPRIME key calls sImprime, which logs on, builds
''' the selection and formulas, and runs the report. Report1 is shared state: created at load and
''' released at unload.
''' </summary>
Friend Class f76HabilCargoImp
	Inherits VBLibrary.VB6Form

    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    
	Private Sub sImprime()
	' On any error, the message is shown, the pointer is reset and the form closes.
	On Error GoTo Err_Renamed
	
		Dim sSQL As String
		Dim iNSub As Short
		Dim sSubName As String
		Dim x As Short
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' A previous print leaves SubreportToChange on the last subreport name, so it is cleared
		' before the first logon.
		Report1.SubreportToChange = ""
		
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		' Quotes are doubled so a value like D'Or becomes 'D''Or' inside the formula literal.
		sSQL = "{TRN_CARGO_CURSO.tccCodEmpresa} = '" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "'"
		' Rows whose course company is either P_EmpCurso or blank are included.
		sSQL = sSQL & " AND {TRN_CARGO_CURSO.tccCodEmpCurso} IN ['" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "', '']"
		
		If optOpc(1).Value = True Then
			sSQL = sSQL & " AND {TRN_CARGO_CURSO.tccCodCargo} = '" & Replace(T_TRN.T_tccCodCargo, "'", "''") & "'"
		End If
		
		Report1.SelectionFormula = sSQL
		
		Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("CustomID= '" & Replace(CR77LibLogin.HSIS.CustomID, "'", "''") & "'", 1)
	
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtcrcg", False, 0)
		
		' Each subreport is selected in turn and logged on with the same credentials.
		For iNSub = 0 To Report1.GetNSubreports() - 1
			sSubName = Report1.GetNthSubreportName(iNSub)
			
			Report1.SubreportToChange = sSubName
			
			Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
			    
		Next iNSub
		
        ' A failed run shows the component's own error code and message, and the form stays open.
        If Report1.Action(1) = False Then
            x = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
        Exit Sub
Err_Renamed: 
        x = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub cmdTelaOK_Click()
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
    On Error GoTo ERRO
    Dim x As Short
    Select Case button.Key
		Case "SAI"
			VBLibrary.VB6Methods.Unload6(Me)
		Case "IMPRIME"
			sImprime()
	End Select
        Exit Sub

ERRO:
x = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub


    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        optOpc(0).Value = True
        If T_TRN.T_tccCodCargo = "" Then
            optOpc(1).Enabled = False
        End If

        ' This replaces the instance from the field declaration.
        Me.Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Me.Report1, "Habil./Conhecim. por Cargo")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors while releasing the report are ignored so the unload still completes.
        On Error Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.Report1 = Nothing
    End Sub
End Class
