' Prints the discipline register through a report manager object held for the form's lifetime.
' Loading the form creates and configures that object and disables the single-discipline option
' when the discipline form has no code. The toolbar's print button runs sImprime, which logs on,
' builds the row filter and runs the report. Unloading the form releases the report object.
Option Strict Off
Option Explicit On
Partial Friend Class f76DisciplinaImprime
    Inherits VBLibrary.VB6Form

	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

	Private Sub sImprime()
		On Error GoTo TrataErro
		
		Dim sCodDisc, sParte As String
		Dim iRet As Short
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		sCodDisc = Trim(f76Disciplinas.txCdDisc.Text)
		
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		' Rows are always limited to the current company; option 1 adds the code from the
		' discipline form, where AB'1 becomes 'AB''1' because quotes are doubled to keep the
		' literal intact.
		sParte = "{TRN_DISCIPLINA.dcpCodEmpresa} = '" & CR77Lib.P_EmpCurso & "'"
		
		If optOpc.Item(1).Value Then
			sParte = sParte & " AND {TRN_DISCIPLINA.dcpCodDisciplina} = '" & Replace(sCodDisc, "'", "''") & "'"
		End If
		
		Report1.SelectionFormula = sParte
		Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtdisc", False, 0)
		
		' A False result shows the manager's own error code and message, while runtime errors jump
		' to TrataErro; both paths end at TrataFim, which restores the cursor.
		If Not Report1.Action(1) Then
			iRet = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
		End If
		
		
TrataFim: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
		Resume TrataFim
	End Sub

    Private Sub cmdTelaOK_Click()
        VBLibrary.VB6Methods.Unload6(Me)
	End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        Dim iRet As Short
        Dim Code As String = button.Key

        ' Toolbar keys other than SAI and IMPRIME do nothing.
        Select Case Code
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()

        End Select
        Exit Sub

TrataErro:
        iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)

    End Sub
    Private Sub Form_Load() Handles MyBase.Load
		
        Call CR77Lib.setaHelpContextID(Me)
        Call CR77LibView.CR_s76CenterForm(Me)
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		' An empty code would filter on an empty string, so the single-discipline option is
		' disabled.
		If Trim(f76Disciplinas.txCdDisc.Text) = "" Then
			optOpc.Item(1).Enabled = False
		End If
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Cadastro de Disciplinas")
	End Sub

	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' On Error Resume Next lets the unload finish even if releasing the report fails.
        Call CR77LibRelats.CR_s77UnLoadRpt(Report1)
        Report1 = Nothing

    End Sub
End Class
