' A dialog that edits or adds one resource row for an event, exchanging its values with the shared
' T_TRN members. Form_Load reads T_TRN.T_ModoOperacao: 0 fills the fields from T_TRN and looks up
' the available quantity and unit price. Any other value starts blank, and the user then picks a
' resource through the PL1 pick list, whose Change event does the same lookup. The toolbar
' validates on SALVA and unloads the form. Form_Unload writes back to T_TRN only when the cancel
' flag is clear, and T_TRN.T_Retorno tells the caller which case happened.
Option Explicit On
Imports VBLibrary

Friend Class fEventoRecursoEdita
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' Cancel flag tested by Form_Unload: nonzero means cancelled. Form_Load clears it, and SAI,
	''' CANCELA and QueryUnload set it to -1.
	''' </summary>
	Private lfCancela As Short
	''' <summary>
	''' QtdDisp and VlrUnit are passed to TRN_fGetDadosRecurso and then shown in the labels. QtdDisp
	''' caps the quantity on SALVA, and VlrUnit becomes T_tcrPreco.
	''' </summary>
	Dim QtdDisp As Single
	Dim VlrUnit As Single
	''' <summary>
	''' Quantity when the form opened, 0 when adding. It is used to compute T_tcrQuantDifer.
	''' </summary>
	Dim QtdOriginal As Single

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		optTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optTipo_000, optTipo_001})
		Me.ObjectIsInitializing = False
	End Sub

	Private Sub cmdPLst_Click() Handles cmdPlst.Click
		' The hourglass is reset in PL1_Change or PL1_TrapError once the pick list answers.
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstNormal
		PL1.Titulo = "Recursos"
		PL1.Campo1 = "recCodRecurso"
		PL1.Campo2 = "recDescricao"
		PL1.Campo3 = "recTipoRecurso"
		PL1.TituloCol3 = "Tipo"
		' Single quotes in the company code are doubled so they cannot end the SQL string literal
		' early.
		PL1.Sql = "TRN_RECURSO WHERE recCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
		PL1.SqlOrdCod = "ORDER BY recCodRecurso ASC"
		PL1.SqlOrdAlfa = "ORDER BY recDescricao ASC"
		PL1.Ativa()

	End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo CRTBAR1_ButtonClick_Error

        ' INCLUI, EDITA and EXCLUI do nothing here. They fall through to the exit label, which
        ' only restores the pointer.
        Select Case button.Key
            Case "SAI"
                lfCancela = -1
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI", "EDITA", "EXCLUI"

            Case "SALVA"
                If VB6Methods.Len6(txCdRec.Text) = 0 Then
                    CR77Lib.oErr.CR_Msg(403, vbOKOnly + vbCritical, "Crítica")
                    cmdPlst.SetFocus()
                    Exit Sub
                End If
                ' An empty quantity becomes 0, so it passes the numeric check and is then rejected
                ' by the zero check with message 410.
                If VB6Methods.Len6(txQtd.Text) = 0 Then
                    txQtd.Text = 0
                End If
                If VB6Methods.IsNumeric6(txQtd.Text) = False Then
                    CR77Lib.oErr.CR_Msg(168, vbOKOnly + vbCritical, "Crítica")
                    txQtd.SetFocus()
                    Exit Sub
                End If
                If CSng(txQtd.Text) = 0 Then
                    CR77Lib.oErr.CR_Msg(410, vbOKOnly + vbCritical, "Crítica")
                    txQtd.SetFocus()
                    Exit Sub
                End If
                ' The quantity may not exceed the stock from the last lookup. For example, 12
                ' against QtdDisp 10 fails with message 411.
                If CSng(txQtd.Text) > QtdDisp Then
                    CR77Lib.oErr.CR_Msg(411, vbOKOnly + vbCritical, "Crítica")
                    txQtd.SetFocus()
                    Exit Sub
                End If
                ' Usage factor: empty or zero defaults to 100, and non-numeric text is rejected.
                If VB6Methods.Len6(txFatorUso.Text) = 0 Then
                    txFatorUso.Text = 100
                End If
                If VB6Methods.IsNumeric6(txFatorUso.Text) = False Then
                    CR77Lib.oErr.CR_Msg(168, vbOKOnly + vbCritical, "Crítica")
                    txFatorUso.SetFocus()
                    Exit Sub
                End If
                If CSng(txFatorUso.Text) = 0 Then
                    txFatorUso.Text = 100
                End If

                ' lfCancela stays clear here, so Form_Unload stores the values.
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "CANCELA"
                lfCancela = -1
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select

CRTBAR1_ButtonClick_Exit:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any runtime error is shown, then control resumes at the exit label so the pointer is restored.
CRTBAR1_ButtonClick_Error:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Operação", 0)
        Resume CRTBAR1_ButtonClick_Exit

    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		Me.Top = (VisualBasic6_Support.Screen6.Height - Me.Height) / 2
		Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2
		If CR77LibLogin.HSIS.CustomID = "CST0068" Then
			Me.Caption = "Edita/Inclui Recurso Utilizados pela Agenda"
			lblTit.Caption = "Recursos utilizados alocados à Agenda"
			lblTitDesc.Caption = "Recursos utilizados alocados à agenda."
		End If
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0001100")
		lfCancela = False
		
		' Mode 0 edits an existing row, so picking a different resource is disabled.
		If T_TRN.T_ModoOperacao = 0 Then
			If CR77LibLogin.HSIS.CustomID = "CST0068" Then
				Me.Caption = "Edita Recurso Utilizado pela Agenda"
			Else 
				Me.Caption = "Edita Recurso Utilizado pela Evento"
			End If 
			cmdPlst.Enabled = False 
			' "C" selects the first option, and any other type selects the second.
			If T_TRN.T_recTipoRecurso = "C" Then 
				optTipo(0).Value = True 
			Else
				optTipo(1).Value = True
			End If
			txCdRec.Text = T_TRN.T_recCodRecurso
			txDescRec.Text = T_TRN.T_recDenominacao
			txQtd.Text = VB6Methods.Format6(T_TRN.T_tcrQuantUsada, "#,##0.0000", 0, 0)
			QtdOriginal = T_TRN.T_tcrQuantUsada
			txFatorUso.Text = VB6Methods.Format6(T_TRN.T_tcrFatorUso, "#,##0.0000", 0, 0)

            T_Main.oTRNObj.TRN_CodEmpresa = CR77Lib.P_EmpCurso
            Dim lResSN As Short = CShort(T_Main.oTRNObj.TRN_fGetDadosRecurso(txCdRec.Text, QtdDisp, VlrUnit))
			lblDisp.Caption = "Disponível: " & VB6Methods.Format6(QtdDisp, "#,##0.0000", 0, 0)
            lblPreco.Caption = "Preço: " & VB6Methods.Format6(VlrUnit, "#,##0.0000", 0, 0)
		Else 
			If CR77LibLogin.HSIS.CustomID = "CST0068" Then
				Me.Caption = "Inclui Recurso Utilizado pela Agenda"
			Else 
				Me.Caption = "Inclui Recurso Utilizado pela Evento"
			End If
			cmdPlst.Enabled = True 
			optTipo(0).Value = True 
			txCdRec.Text = ""
			txDescRec.Text = ""
			txQtd.Text = VB6Methods.Format6(0, "#,##0.0000", 0, 0)
			QtdOriginal = 0
			' The factor starts at 0 when adding, and SALVA turns a 0 into 100.
			txFatorUso.Text = VB6Methods.Format6(0, "#,##0.0000", 0, 0)
		End If
		
	End Sub
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' UnloadMode 1 is an unload from code, as SALVA does. Any other close, such as the
        ' window's close box, counts as a cancel.
        If UnloadMode <> 1 Then lfCancela = -1
    End Sub
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        If lfCancela Then
            T_TRN.T_Retorno = False
        Else
            T_TRN.T_Retorno = True
            T_TRN.T_recCodRecurso = txCdRec.Text
            T_TRN.T_recDenominacao = txDescRec.Text
            T_TRN.T_tcrQuantUsada = CSng(txQtd.Text)
            ' Original minus new quantity. Editing 5 down to 3 gives 2, and adding 4 gives -4.
            T_TRN.T_tcrQuantDifer = CSng(QtdOriginal - CDbl(txQtd.Text))
            T_TRN.T_tcrFatorUso = CSng(txFatorUso.Text)
            T_TRN.T_tcrPreco = VlrUnit
        End If


    End Sub
    ''' <summary>
    ''' Writes the type code straight into T_TRN, whether or not the dialog is later cancelled.
    ''' </summary>
    Private Sub optTipo_Click(ByRef Index As Short)


        If optTipo(0).Value = True Then
            T_TRN.T_recTipoRecurso = "C"
        Else
            T_TRN.T_recTipoRecurso = "R"
        End If

    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change


        ' Status false means nothing was picked, so only the pointer is reset.
        If Status Then

            txCdRec.Text = PL1.Retorno1
            txDescRec.Text = PL1.Retorno2
            If PL1.Retorno3 = "C" Then
                optTipo(0).Value = True
            Else
                optTipo(1).Value = True
            End If

            ' The company is set before the lookup, as in Form_Load, so the labels reflect the
            ' chosen resource.
            T_Main.oTRNObj.TRN_CodEmpresa = CR77Lib.P_EmpCurso
            Dim lResSN As Short = CShort(T_Main.oTRNObj.TRN_fGetDadosRecurso(txCdRec.Text, QtdDisp, VlrUnit))
            lblDisp.Caption = "Disponível: " & VB6Methods.Format6(QtdDisp, "#,##0.0000", 0, 0)
            lblPreco.Caption = "Preço: " & VB6Methods.Format6(VlrUnit, "#,##0.0000", 0, 0)

        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


    End Sub
    ''' <summary>
    ''' Pick list failures are reported, and the hourglass set before PL1.Ativa is cleared.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbOKOnly + vbCritical, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
End Class
