' Edits one training account record held in an oContaTreinam object. sMostraTela fills or clears
' the fields and sets the state of the save and delete buttons, and the toolbar handler checks the
' input, copies it into the object and saves it. lfModoEdicao holds the edit state: 0 when nothing
' is pending, 1 on the insert screen, 2 after a loaded record is changed. lfLoading and lfTbVz
' make the change handlers ignore updates made by code, so loading a record does not mark it as
' changed. The record number reaches this form, and is passed back, through
' T_TRN.T_tctNroLancamento.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Friend Partial Class fContaTreinamEdita
	Inherits VBLibrary.VB6Form
	
	Private oCtaTrn As New oContaTreinam
	Private lfModoEdicao As Short
	Private lsModoEdicao As String = ""
	''' <summary>
	''' lfTbVz is set by mode 2 (the cleared, read-only screen) and reset only by mode 3. While it
	''' is set, user edits do not enable saving.
	''' </summary>
	Private lfTbVz, lfLoading As Short
	
	''' <summary>
	''' Mode 1 clears the fields for a new record. Mode 2 clears them and locks the number field.
	''' Modes 3 and 4 disable the buttons and then reload the record. Any other value, such as 0,
	''' goes straight to the reload.
	''' </summary>
	Private Sub sMostraTela(ByVal pOper As Short)
		On Error GoTo L1
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Select Case pOper
			Case 1
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGRAVA, CRToolBar80.crEnumTBBotaoStatus.crBotaoHab)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBDELETE, CRToolBar80.crEnumTBBotaoStatus.crBotaoHab)
				
				lfModoEdicao = 1
				lfLoading = True
				txNroLancamento.Text = ""
				txDescricao.Text = ""
				opTipo(0).Value = True
				txContaContabil.Text = ""
				txNroLancamento.Enabled = True
				txNroLancamento.SetFocus()
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				Exit Sub
			Case 2
				lfTbVz = True
				lfLoading = True
				txNroLancamento.Text = ""
				txDescricao.Text = ""
				opTipo(0).Value = True
				txContaContabil.Text = ""
				txNroLancamento.Enabled = False
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBGRAVA), (CRToolBar80.crEnumTBBotaoStatus.crBotaoInd))
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBDELETE), (CRToolBar80.crEnumTBBotaoStatus.crBotaoInd))
				lfModoEdicao = 0
				GoTo L0
			Case 4
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBGRAVA), (CRToolBar80.crEnumTBBotaoStatus.crBotaoInd))
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBDELETE), (CRToolBar80.crEnumTBBotaoStatus.crBotaoInd))
				lfModoEdicao = 0
			Case 3
				lfTbVz = False
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBGRAVA), (CRToolBar80.crEnumTBBotaoStatus.crBotaoInd))
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBDELETE), (CRToolBar80.crEnumTBBotaoStatus.crBotaoInd))
				lfModoEdicao = 0
		End Select
		
		lfLoading = True
		With oCtaTrn
			.NroLancamento = T_TRN.T_tctNroLancamento
			.TotalSet = False
			.MontaSet()
			' If the lookup fails, the fields keep their previous contents and the number box
			' keeps its enabled state.
			If .Retorno <> 0 Then GoTo L0
			' Converting through CInt shows the stored number without padding, so 7 is shown as
			' "7".
			txNroLancamento.Text = CStr(CInt(.NroLancamento))
			txDescricao.Text = .Descricao
			If .TipoLancamento = 2 Then
				opTipo(1).Value = True
			Else 
				opTipo(0).Value = True
			End If
			txContaContabil.Text = .ContaContabil
		End With 
		txNroLancamento.Enabled = False
L0: 
		lfLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
L1: 
		' A result of 5 resumes at the statement after the failing one. Any other result leaves
		' the screen partly filled but still clears the loading flag.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
			Case 5
				Resume Next
		End Select
		lfLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' The INCLUI, EDITA and EXCLUI keys do nothing here beyond restoring the cursor through L3.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L4
		
		Select Case button.Key
			Case "SAI"
				Call VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI"
			Case "EDITA"
			Case "EXCLUI"
			Case "SALVA"
				GoTo L0
			Case "CANCELA"
				GoTo L1
		End Select
		GoTo L3
L0: 
		' When there are no pending changes, save does nothing.
		If lfModoEdicao = 0 Then Exit Sub
		
		' Blank, non-numeric, zero and negative numbers are rejected. Numbers 1 and 2 are reserved, so
		' "0002" is also refused.
		If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txNroLancamento.Text)) Or Val(Trim(txNroLancamento.Text)) <= 0 Then
			Call CR77Lib.oErr.CR_Msg(13, 16, ("Crítica"))
			txNroLancamento.SetFocus()
			Exit Sub
		Else 
			If Val(Trim(txNroLancamento.Text)) > 0 And Val(Trim(txNroLancamento.Text)) < 3 Then
				VBLibrary.VB6Methods.MsgBox6("Nro. Conta Reservado!", MsgBoxStyle.Critical, ("Crítica"))
				txNroLancamento.SetFocus()
				Exit Sub
			End If
		End If
		
		If Trim(txDescricao.Text) = "" Then
			Call CR77Lib.oErr.CR_Msg(14, 64, ("Crítica"))
			txDescricao.SetFocus()
			Exit Sub
		End If
		
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With oCtaTrn
			' CShort raises an error for values above 32767. L4 catches it, shows the error and
			' restores the cursor.
			.NroLancamento = CShort(txNroLancamento.Text)
			' The shared number is updated before saving so that sMostraTela(3) reloads the record
			' just written.
			T_TRN.T_tctNroLancamento = CShort(txNroLancamento.Text)
			.Descricao = txDescricao.Text
			If opTipo(0).Value Then
				.TipoLancamento = 1
			Else
				.TipoLancamento = 2
			End If
			.ContaContabil = txContaContabil.Text
			
			.BuscaChave()
			' Salva receives the current mode: 1 when the form was opened for insert, 2 after
			' editing a loaded record.
			.Salva(lfModoEdicao)
			' Return codes 1 and 2 show no message. Only 0 counts as success.
			If .Retorno > 2 Then Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
			If .Retorno = 0 Then
				' The audit text is built before lsModoEdicao is switched, so the first save of a
				' new record is logged as "Inclui" and later saves as "Edita".
				Call CR77Lib.oAudit.CR_Registra("Conta Treinamento/" & lsModoEdicao & "/Conta:" & txNroLancamento.Text)
				lsModoEdicao = "Edita"
				Call sMostraTela(3)
			End If
			
		End With 
		GoTo L3
L1: 
		' Cancelling on the insert screen closes the form. Otherwise the stored record is reloaded
		' and the edits are discarded.
		If lfModoEdicao = 1 Then
			lfModoEdicao = 0
			Call VBLibrary.VB6Methods.Unload6(Me)
			Exit Sub
		End If
		CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBGRAVA), (CRToolBar80.crEnumTBBotaoStatus.crBotaoInd))
		CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBDELETE), (CRToolBar80.crEnumTBBotaoStatus.crBotaoInd))
		Call sMostraTela(0)
		lfModoEdicao = 0
L3: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
L4: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L3
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call CR77Lib.setaHelpContextID(Me)
		
		Me.Icon = CR77LibView.FMDI.Icon
		
		On Error GoTo L0
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0001100")
		
		Call CR77LibView.CR_s76CenterForm(Me)
		
		lfLoading = True
		
		With oCtaTrn
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
			' A value of 0 opens an empty insert screen. Any other value loads the record whose
			' number is in T_TRN.T_tctNroLancamento.
			If T_TRN.T_tctModoAbre = 0 Then
				sMostraTela(1)
				lsModoEdicao = "Inclui"
			Else
				sMostraTela(0)
				lsModoEdicao = "Edita"
			End If
		End With 
		lfLoading = False
		Exit Sub
L0: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
		Call VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' Any nonzero mode counts as unsaved. Answering Yes clicks save and cancels the unload, so
		' the form stays open. Answering No lets it close without saving.
		If lfModoEdicao Then
			If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBGRAVA)
				Cancel = True
			End If
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub opTipo_Click(ByRef Index As Short)
		If (lfLoading Or lfTbVz) Then Exit Sub
		
		' On the insert screen the mode stays 1 so the save still inserts. Otherwise the mode
		' becomes 2 and the save and delete buttons are enabled.
		If lfModoEdicao = 1 Then
		Else
			lfModoEdicao = 2
			Call CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBGRAVA), (CRToolBar80.crEnumTBBotaoStatus.crBotaoHab))
			Call CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBDELETE), (CRToolBar80.crEnumTBBotaoStatus.crBotaoHab))
		End If
	End Sub
	
	Private Sub txContaContabil_Change() Handles txContaContabil.Change
		If (lfLoading Or lfTbVz) Then Exit Sub
		
		If lfModoEdicao = 1 Then
		Else
			lfModoEdicao = 2
			Call CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBGRAVA), (CRToolBar80.crEnumTBBotaoStatus.crBotaoHab))
			Call CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBDELETE), (CRToolBar80.crEnumTBBotaoStatus.crBotaoHab))
		End If
		
	End Sub

	
	Private Sub txDescricao_Change() Handles txDescricao.Change
		If (lfLoading Or lfTbVz) Then Exit Sub
		If lfModoEdicao = 1 Then
		Else
			lfModoEdicao = 2
			Call CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBGRAVA), (CRToolBar80.crEnumTBBotaoStatus.crBotaoHab))
			Call CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.crTBDELETE), (CRToolBar80.crEnumTBBotaoStatus.crBotaoHab))
		End If
	End Sub
	
	Private Sub txNroLancamento_KeyPress(ByRef KeyAscii As Short) Handles txNroLancamento.KeyPress
		' ASCII 44 and 46 are the comma and the period. Discarding them keeps decimal separators
		' out of the number, and Enter is discarded as well.
		If KeyAscii = 44 Then KeyAscii = 0
		If KeyAscii = 46 Then KeyAscii = 0
		If KeyAscii = Keys.Return Then
			KeyAscii = 0
		End If
	End Sub
	''' <summary>
	''' InitializeComponents places opTipo_001 at index 0 of opTipo. So opTipo(0), which means type
	''' 1, is opTipo_001, and opTipo(1), which means type 2, is opTipo_000.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True	
		InitializeComponent()
		opTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton(){opTipo_001, opTipo_000})
		MyBase.ObjectIsInitializing = False
	End Sub
End Class
