' Prints a report filtered by company, grouping, candidate flag, branch and lotação. Form_Load
' fills the branch and person-type combos and prepares Report1. Choosing a person type sets
' P_CodAgrupMatr, which sImprime puts in its filter, so a type should be picked before printing.
' The third optOpc choice enables the picklist, whose Change event stores the lotação code in
' sLotac for that filter. Toolbar buttons call sImprime or unload the form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class f76AvalDesempImp
	Inherits VBLibrary.VB6Form

	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	Public opCand As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Private CodPessoa As Integer
	Private P_CodAgrupMatr As String = ""
	Private P_TipoPessoa As String = ""
	Private P_PesFisJur, P_PesFisCadastro As Short
	Dim sLotac As String = ""

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	Private Sub cbTpPess_Click() Handles cbTpPess.Click
		Dim sTextoCB As String
		Dim nPosHifen As Short

		sTextoCB = cbTpPess.Text
		nPosHifen = InStr(sTextoCB, "-")
		' The type code is the text before the first hyphen, e.g. "02-X" gives "02".
		P_TipoPessoa = VB.Left(sTextoCB, nPosHifen - 1)
		' The type code and P_CodAgrupMatr go to the library lookup, and sImprime later filters on
		' P_CodAgrupMatr; the return value only overwrites nPosHifen.
		nPosHifen = CR77Lib.oFAD.CR_fGetAgrupMatricula(P_TipoPessoa, P_CodAgrupMatr)
	End Sub

	Private Sub sImprime()
		Dim sFormula As String = ""
		Dim Ret As Short

		On Error GoTo TrataErro
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

		' Each embedded value has its single quotes doubled so it stays inside its quoted literal,
		' e.g. O'Neil becomes O''Neil.
		sFormula = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
		sFormula = sFormula & " and {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & Replace(P_CodAgrupMatr, "'", "''") & "'"
		If Me.opCand(0).Value Then
			sFormula = sFormula & " and {MATRICULA_EXTERNA.mteCandidato} = 0"
		Else
			sFormula = sFormula & " and {MATRICULA_EXTERNA.mteCandidato} = 1"
		End If
		' Rows whose lotação company is null or blank also pass, so unassigned records are kept.
		sFormula = sFormula & " and (IsNull({LOTACAO.lotCodEmpresa}) OR {LOTACAO.lotCodEmpresa} in ['', '" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "'])"

		' The second option filters by branch alone and the third adds the chosen lotação; any
		' other choice leaves both open. Val takes the leading number of the combo text, e.g. "3 -
		' Centro" gives 3.
		If Me.optOpc(1).Value = True Then
			sFormula = sFormula & " and {MATRICULA_EXTERNA.mteNroFilial} = " & Val(Me.cbFilial.Text)
		ElseIf Me.optOpc(2).Value = True Then
			sFormula = sFormula & " and {MATRICULA_EXTERNA.mteNroFilial} = " & Val(Me.cbFilial.Text)
			sFormula = sFormula & " and {PESSOA_FUNC.pfuCodLotacao} = '" & Replace(sLotac, "'", "''") & "'"
		End If

		Report1.SelectionFormula = sFormula
		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)

		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtavld", False, 0)

		' A failed run shows the report manager's own error code and message.
		If Not Report1.Action(1) Then
			Ret = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
		End If

SaiFunction:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

' Any runtime error lands here and then resumes at SaiFunction, so the hourglass pointer is always
' reset.
TrataErro:
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
		Resume SaiFunction
	End Sub

	Private Sub cmdPLst_Click() Handles cmdPLst.Click
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		PL1.Tipo = CRPLst80.crEnumTipoPickList.PL_TABELA
		PL1.Titulo = "Lotação"
		' Lists only lotações of the same company used in the print filter whose lotHabilitado is
		' 0.
		PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
		PL1.Campo1 = "lotCodLotacao"
		PL1.Campo2 = "lotDenominacao"
		PL1.Ativa()
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		Dim Ret As Short
		On Error GoTo TrataErro

		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "IMPRIME"
				Call Me.sImprime()
				Exit Sub
		End Select
		Exit Sub

TrataErro:
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		CR77LibView.CR_s76CenterForm(Me)
		CR77Lib.oModObj.CR_sCarregaFiliais(Me.cbFilial, 0)
		CR77Lib.oModObj.CR_sCarregaTpPess(Me.cbTpPess, 2)
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		' Replaces the instance created by the field initializer before the preview size is set
		' from the caption.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Report1 = Nothing
	End Sub

	''' <summary>
	''' Only the third option allows picking a lotação, and the other options clear the shown name.
	''' </summary>
	Private Sub optOpc_Click(ByRef Index As Short)
		If Me.optOpc(2).Value = True Then
			cmdPLst.Enabled = True
		Else
			cmdPLst.Enabled = False
			txNomeLotacao.Text = ""
		End If
	End Sub

	''' <summary>
	''' A failed or cancelled pick clears both the code and the name, so an old lotação cannot leak
	''' into the filter.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		Select Case Status
			Case True
				sLotac = PL1.Retorno1
				txNomeLotacao.Text = PL1.Retorno2
			Case False
				txNomeLotacao.Text = ""
				sLotac = ""
		End Select
	End Sub

	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		opCand = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(opCand_001, opCand_000)
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(optOpc_000, optOpc_001, optOpc_002)

		Me.ObjectIsInitializing = False
	End Sub
End Class
