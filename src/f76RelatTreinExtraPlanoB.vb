' Prints a training report for a date range and an optional range of lotação codes. The toolbar's
' IMPRIME button runs sImprime, which validates the inputs and builds a record selection formula
' plus five display formulas. It then logs the main report and each of its subreports on to the
' server and runs the report through Report1. The lotação boxes are filled either by typing a code
' and pressing Enter, which looks up its name, or through the PL1 pick list. PL1's Change event
' writes the chosen code and name back into the box matching the button index.
Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary

Partial Friend Class f76RelatTreinExtraPlanoB
#Region "Declaraçoes"

	Inherits VB6.VB6Form

	''' <summary>
	''' Shared report manager. Form_Load configures it for preview and sImprime fills in its
	''' formulas and runs it.
	''' </summary>
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
#End Region

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VB6.VB6ControlArray(Of VB6.VB6CommandButton)(New VB6.VB6CommandButton() {cmdPLst_001, cmdPLst_000})
		ObjectIsInitializing = False
	End Sub

#Region "ROT_Impressao"

	' Objetivo  : Dispara impressao juntando subrelatorios daquele periodo.
	'----------------------------------------------------------------------
	Private Sub sImprime()

		Dim sNomeSub2 As String
		Dim sTitulos As String
		Dim dDataIniRel As Object
		Dim dDataFimRel As Object
		Dim Subs As Short

		sNomeSub2 = ""
		sTitulos = ""

		dDataIniRel = Nothing
		dDataFimRel = Nothing

		On Error GoTo TrataErro

		If Not VB6.VB6Methods.IsDate6(txeDataInicio.Text) Then
			oErr.CR_Msg(22, 64, "Crítica")
			txeDataInicio.SetFocus()
			Exit Sub
		End If

		If Not VB6.VB6Methods.IsDate6(txeDataFinal.Text) Then
			oErr.CR_Msg(22, 64, "Crítica")
			txeDataFinal.SetFocus()
			Exit Sub
		End If

		' A negative day difference means the final date is before the start date, so the range is
		' rejected.
		If VB6.VB6VariantMethods.DateDiff6("d", txeDataInicio.Text, txeDataFinal.Text) < 0 Then
			oErr.CR_Msg(238, 16, "Crítica")
			txeDataInicio.SetFocus()
			Exit Sub
		End If

		dDataIniRel = txeDataInicio.Text
		dDataFimRel = txeDataFinal.Text

		' A final code without a start code is refused. A start code without a final code is
		' copied into the final box, so the range covers that single lotação.
		If txLotacI.Text = "" And txLotacF.Text <> "" Then
			oErr.CR_Msg(24, 64, "Crítica")
			cmdPLst(0).SetFocus()
			Exit Sub

		ElseIf txLotacI.Text <> "" And txLotacF.Text = "" Then
			txLotacF.Text = txLotacI.Text
		End If

		MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

		' Clearing SubreportToChange makes LogOnServer apply to the main report. The subreports
		' are logged on separately in the loop below.
		Report1.SubreportToChange = ""
		Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

		sTitulos = "{TRN_HIST_TREINAMENTO.htrCodEmpresa} = '" & P_EmpCurso & "'"
		' The dates are split with Year, Month and Day into Date(y,m,d) literals, so the formula
		' does not depend on how the text boxes format dates.
		sTitulos = sTitulos & " AND {TRN_EVENTO.eveDataInicio}" & " in Date(" & Year(CDate(dDataIniRel)) & "," & Month(CDate(dDataIniRel)) & "," & Day(CDate(dDataIniRel)) & ")" & " to " & " Date(" & Year(CDate(dDataFimRel)) & "," & Month(CDate(dDataFimRel)) & "," & Day(CDate(dDataFimRel)) & ")"
		If txLotacI.Text <> "" Then
			' Single quotes are doubled so that a code containing an apostrophe stays inside its
			' quoted literal. The bounds are compared as strings, so "10" sorts before "9".
			sTitulos = sTitulos & " AND {TRN_HIST_TREINAMENTO.htrCodLotacao} >='" & Replace(txLotacI.Text, "'", "''") & "'"
			sTitulos = sTitulos & " AND {TRN_HIST_TREINAMENTO.htrCodLotacao} <='" & Replace(txLotacF.Text, "'", "''") & "'"
		End If
		Report1.SelectionFormula = sTitulos

		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
		Report1.SetFormula("PeriodoInic= '" & dDataIniRel & "'", 1)
		Report1.SetFormula("PeriodoFim= '" & dDataFimRel & "'", 2)
		Report1.SetFormula("LotInic= '" & Replace(txLotacI.Text & "-" & lblLotacInicial.Caption, "'", "''") & "'", 3)
		Report1.SetFormula("LotFinal= '" & Replace(txLotacF.Text & "-" & lblLotacFinal.Caption, "'", "''") & "'", 4)
		' The report file must be set before the loop, because GetNSubreports and
		' GetNthSubreportName read from it.
		Report1.ReportFileName = CR_f76MontaNomeExterno("rttrex", False, 0)

		' Each subreport needs its own logon. After the loop, SubreportToChange is left on the
		' last subreport.
		For Subs = 0 To Report1.GetNSubreports() - 1
			sNomeSub2 = Report1.GetNthSubreportName(Subs)
			Report1.SubreportToChange = sNomeSub2
			Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		Next Subs

		' Action returns False on failure, and the code and message are then read back from
		' Report1.
		If Report1.Action(1) Then
		Else
			'SE DER ERRO , EXIBE ERROS E SAI
			oErr.CR_TrataErros(Report1.CodErro, Report1.MsgErro, 0, "Impressão")
		End If

SAIDA: 
		MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

' Any runtime error raised after the On Error line is shown here. Resume SAIDA then restores the
' mouse pointer.
TrataErro: 
		Dim iResult As Short
		iResult = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume SAIDA

	End Sub

	Private Sub cmdPlist_Click(ByRef Index As Short)

		'nada a declarar

	End Sub

	''' <summary>
	''' Index 0 fills the start box and index 1 the final box. Both set up the same lotação list,
	''' and PL1.Indice carries the index into PL1_Change. The hourglass set here is reset there.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)
		MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao

		PL1.Indice = Index

		Select Case Index
			Case 0, 1
				PL1.Tipo = CRPLst80.crEnumTipoPickList.COD
				PL1.Titulo = "Lotação"
				PL1.Campo1 = "lotCodLotacao"
				PL1.Campo2 = "lotDenominacao"
				' Lists only lotações of company P_EmpLotac that have lotHabilitado equal to 0.
				PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & P_EmpLotac & "' AND lotHabilitado=0"
				PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
				PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
		End Select

		PL1.Ativa()
	End Sub

	Private Sub cmdTelaOK_Click()

		VB6.VB6Methods.Unload6(Me)

	End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VB6.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Montagem_Err

		Dim Index As String
		Index = button.Key
		Select Case Index
			Case "SAI"
				VB6.VB6Methods.Unload6(Me)
			Case "IMPRIME"
				Call sImprime()
		End Select

		Exit Sub

Montagem_Err: 
		Dim iResult As Short
		iResult = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)


	End Sub

	Private Sub Form_Load() Handles MyBase.Load

		setaHelpContextID(Me)
		Top = 50
		Left = 50
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")

		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)

		'carrega descricao da lotacao
		lblLotacInicial.Caption = ""
		lblLotacFinal.Caption = ""

	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next

		MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
		Report1 = Nothing

	End Sub

	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

		'SE TIVER ERRO
		If Not Status Then
			' On failure, the box and label for that index are cleared, so a stale code is not
			' used by sImprime.
			Select Case Indice
				Case 0
					'INICIALIZA CAMPO QUE DEU ERRO
					txLotacI.Text = ""
					lblLotacInicial.Caption = ""
				Case 1
					'INICIALIZA CAMPO QUE DEU ERRO
					txLotacF.Text = ""
					lblLotacFinal.Caption = ""
			End Select
			MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If

		'SE NAO TIVER ERRO
		Select Case Indice

			Case 0
				txLotacI.Text = PL1.Retorno1
				lblLotacInicial.Caption = PL1.Retorno2

			Case 1
				txLotacF.Text = PL1.Retorno1
				lblLotacFinal.Caption = PL1.Retorno2

		End Select
		MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault

	End Sub

	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
	End Sub

	Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus
		txeDataFinal.Mask = "##/##/####"
	End Sub

	Private Sub txeDataInicio_GotFocus() Handles txeDataInicio.GotFocus
		txeDataInicio.Mask = "##/##/####"
	End Sub

	Private Sub txLotacF_Change() Handles txLotacF.Change

		'L? SE FOI APAGADA POR BACKSPACE
		If Trim(txLotacF.Text) = "" Then
			' Emptying the code also clears its name label. A partly edited code keeps its old
			' label until Enter is pressed.
			lblLotacFinal.Caption = ""
			Exit Sub
		End If

	End Sub

	Private Sub txLotacF_KeyPress(ByRef KeyAscii As Short) Handles txLotacF.KeyPress

		' Only Enter (ASCII 13) triggers the name lookup.
		If KeyAscii <> 13 Then Exit Sub

		'verifica se pode procurar (se ? nulo sai)
		If Trim(txLotacF.Text) = "" Then
			Exit Sub
		End If

		' An empty name means the code was not found. The code stays in the box and is still used
		' in the selection formula.
		lblLotacFinal.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txLotacF.Text)
		If lblLotacFinal.Caption = "" Then
			oErr.CR_Msg(311, 16, "Crítica")
		End If

	End Sub
	Private Sub txLotacI_Change() Handles txLotacI.Change
		'L? SE FOI APAGADA POR BACKSPACE
		If Trim(txLotacI.Text) = "" Then
			lblLotacInicial.Caption = ""
			Exit Sub
		End If
	End Sub

	Private Sub txLotacI_KeyPress(ByRef KeyAscii As Short) Handles txLotacI.KeyPress

		If KeyAscii <> 13 Then
			Exit Sub
		End If

		'verifica se pode procurar (se ? nulo sai)
		If Trim(txLotacI.Text) = "" Then
			Exit Sub
		End If

		' This is the same lookup as for the final box, but it fills the start label.
		lblLotacInicial.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txLotacI.Text)
		If lblLotacInicial.Caption = "" Then
			oErr.CR_Msg(311, 16, "Crítica")
		End If

	End Sub

#End Region
End Class
