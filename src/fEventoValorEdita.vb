' Edits one entry made of a number, a description, a Receita/Despesa type and a value, using
' shared fields in T_TRN for input and output. Form_Load fills the controls from T_TRN, and
' T_ModoOperacao 0 opens it in edit mode. The number can be chosen from the PL1 pick list or typed
' and confirmed with Enter, and either way sBuscaDados loads the description and type through
' oCtaTrn. The form always closes by unloading, and Form_Unload writes the fields back only if
' lfCancela is still 0.
Option Strict Off
Option Explicit On
Friend Class fEventoValorEdita
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' Closing paths set this to -1 to mark a cancel. SALVA leaves it at 0 so Form_Unload copies
	''' the controls back.
	''' </summary>
	Private lfCancela As Short '0-OK -1-Cancela
	''' <summary>
	''' Set only by cbTipo_Click: "R" for list index 0 and "D" otherwise. It becomes
	''' T_TRN.T_tceTipoLanc on unload.
	''' </summary>
	Private Tipo As String = ""
    Private oCtaTrn As New oContaTreinam
	Private iNroLancamento As Short

	''' <summary>
	''' Fills the description and type for iNroLancamento. A nonzero Retorno leaves the controls as
	''' they are, and any error is swallowed so that only the mouse pointer is reset.
	''' </summary>
	Private Sub sBuscaDados()
		On Error GoTo ErrorHandler
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
        With oCtaTrn
			.NroLancamento = iNroLancamento
			.TotalSet = False
			.MontaSet()
			If .Retorno = 0 Then
				txNroLanc.Text = CStr(.NroLancamento)
				txDesc.Text = .Descricao
				' TipoLancamento 2 selects index 1 (Despesa). Any other value selects Receita.
				If .TipoLancamento = 2 Then
					cbTipo.ListIndex = 1
				Else
					cbTipo.ListIndex = 0
				End If
			End If
		End With
		
Sai: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
ErrorHandler: 
		Resume Sai
	End Sub
	
	Private Sub cbTipo_Click() Handles cbTipo.Click
		Select Case cbTipo.ListIndex
			Case 0
				Tipo = "R"
			Case Else
				Tipo = "D"
		End Select
	End Sub
	
	''' <summary>
	''' Index 0 sets up the pick list over the entry table. PL1_Change gets the same index back, and
	''' for index 0 Retorno1 is read as the entry number.
	''' </summary>
	Private Sub cmdPlist_Click(ByRef Index As Short)
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		PL1.Tipo = CRPLst80.crEnumTipoPickList.crPL
		PL1.Indice = Index
		Select Case Index
			Case 0
                PL1.Titulo = "Contas Treinamento"
                PL1.Campo1 = "tctNroLancamento"
                PL1.Campo2 = "tctDescricao"
                PL1.Campo3 = "tctTipoLancamento"
                PL1.TituloCol3 = "Tipo"
                PL1.Sql = "TRN_CONTA_TREINAMENTO"
                PL1.SqlOrdCod = "ORDER BY tctNroLancamento ASC"
                PL1.SqlOrdAlfa = "ORDER BY tctDescricao ASC"
		End Select
		PL1.Ativa()
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo ErrorHandler
		
		Dim iCodBotao As Short
		Dim iCodErro As Short
		Dim sTitulo As String
		Dim iResposta As Short
		
		Select Case button.Key
			Case "SAI"
				lfCancela = -1
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			' Checks run in order and stop at the first failure: numeric number, non-empty
			' description, then the value. An empty value becomes "0", passes the numeric check,
			' and then fails the zero check with message 24.
			Case "SALVA"
				If Not VBLibrary.VB6Methods.IsNumeric6(txNroLanc.Text) Then
					iCodErro = 168
					iCodBotao = 16
					sTitulo = "Crítica"
					Call CR77Lib.oErr.CR_Msg(iCodErro, iCodBotao, sTitulo)
					txNroLanc.SetFocus()
					Exit Sub
				Else
					If VBLibrary.VB6Methods.Len6(txDesc.Text) = 0 Then
						iCodErro = 24
						iCodBotao = 16
						sTitulo = "Crítica"
						Call CR77Lib.oErr.CR_Msg(iCodErro, iCodBotao, sTitulo)
						txDesc.SetFocus()
						Exit Sub
					Else
						If VBLibrary.VB6Methods.Len6(txValor.Text) = 0 Then
							txValor.Text = "0"
						End If
						If Not VBLibrary.VB6Methods.IsNumeric6(txValor.Text) Then
							iCodErro = 168
							iCodBotao = 16
							sTitulo = "Crítica"
							Call CR77Lib.oErr.CR_Msg(iCodErro, iCodBotao, sTitulo)
							txValor.SetFocus()
							Exit Sub
						Else
							If CDbl(txValor.Text) = 0 Then
								iCodErro = 24
								iCodBotao = 16
								sTitulo = "Crítica"
								Call CR77Lib.oErr.CR_Msg(iCodErro, iCodBotao, sTitulo)
								txValor.SetFocus()
								Exit Sub
							Else
								' lfCancela is still 0 here, so Form_Unload stores the entered
								' data and sets T_Retorno True.
								VBLibrary.VB6Methods.Unload6(Me)
								Exit Sub
							End If
						End If
					End If
				End If
			Case "INCLUI", "EDITA", "EXCLUI"
				
			Case "CANCELA"
				lfCancela = -1
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
		End Select
		
Sai: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
ErrorHandler: 
		iResposta = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Sai
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		CR77Lib.setaHelpContextID(Me)
		
		Me.Icon = CR77LibView.FMDI.Icon
		' Centres the form on the screen.
		Me.Top = (VisualBasic6_Support.Screen6.Height - Me.Height) / 2
		Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0001100")
		
		cbTipo.AddItem("Receita", -1)
		cbTipo.AddItem("Despesa", -1)
		
        With oCtaTrn
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		lfCancela = 0
		
		' Mode 0 edits an existing entry, so the number and its pick list are locked. Any other
		' mode adds an entry, defaulting to Despesa and a zero value.
		If T_TRN.T_ModoOperacao = 0 Then
			Me.Caption = "Edita Lançamento"
			txNroLanc.Enabled = False
			cmdPlist(0).Enabled = False
			txNroLanc.Text = CStr(T_TRN.T_tceNroLanc)
			txDesc.Text = T_TRN.T_tceDescr
			If T_TRN.T_tceTipoLanc = "R" Then
				cbTipo.ListIndex = 0
			Else
				cbTipo.ListIndex = 1
			End If
			txValor.Text = VBLibrary.VB6Methods.Format6(T_TRN.T_tceValor, "#,##0.00", 0, 0)
		Else
			Me.Caption = "Inclui Lançamento"
			txNroLanc.Enabled = True
			cmdPlist(0).Enabled = True
			txNroLanc.Text = CStr(T_TRN.T_tceNroLanc)
			txDesc.Text = ""
			cbTipo.ListIndex = 1
			txValor.Text = VBLibrary.VB6Methods.Format6(0, "#,##0.00", 0, 0)
		End If
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' UnloadMode 1 is an Unload issued from code, as SAI, SALVA and CANCELA do. Any other
		' cause, such as the window's close box, counts as a cancel.
		If UnloadMode <> 1 Then
			lfCancela = -1
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		If lfCancela <> 0 Then
			T_TRN.T_Retorno = False
		Else
			T_TRN.T_Retorno = True
			' Converts the text that was checked at SALVA. The value is parsed back from its
			' "#,##0.00" display form.
			T_TRN.T_tceNroLanc = CShort(txNroLanc.Text)
			T_TRN.T_tceDescr = txDesc.Text
			T_TRN.T_tceTipoLanc = Tipo
			T_TRN.T_tceValor = CDbl(txValor.Text)
		End If
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		' A False Status means nothing was picked, so only the pointer is restored.
		If Status = False Then
			MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		Select Case Indice
			Case 0
				iNroLancamento = CShort(PL1.Retorno1)
				Call sBuscaDados()
		End Select
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub txNroLanc_KeyPress(ByRef KeyAscii As Short) Handles txNroLanc.KeyPress
		' Commas and periods are dropped, keeping the number integral before CShort.
		If KeyAscii = Asc(",") Then KeyAscii = 0
		If KeyAscii = Asc(".") Then KeyAscii = 0
		' Enter is consumed and, if the text is numeric, loads the matching entry.
		If KeyAscii = 13 Then
			KeyAscii = 0
			If Not VBLibrary.VB6Methods.IsNumeric6(txNroLanc.Text) Then
				Call CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
				txNroLanc.SetFocus()
				Exit Sub
			Else
				iNroLancamento = CShort(txNroLanc.Text)
				Call sBuscaDados()
			End If
		End If
	End Sub
	
	Private Sub txValor_KeyPress(ByRef KeyAscii As Short) Handles txValor.KeyPress
		' A typed period is turned into a comma, so either key gives the decimal separator.
		If KeyAscii = Asc(".") Then KeyAscii = Asc(",")
		If KeyAscii = 13 Then
			KeyAscii = 0
			' On Enter, text that isn't numeric is reset to "0" before it is redisplayed with two
			' decimals and digit grouping.
			If Not VBLibrary.VB6Methods.IsNumeric6(txValor.Text) Then
				txValor.Text = "0"
			End If
			txValor.Text = VBLibrary.VB6Methods.Format6(txValor.Text, "#,##0.00", 0, 0)
		End If
	End Sub
	
	''' <summary>
	''' Applies the same display format when the field is left without pressing Enter.
	''' </summary>
	Private Sub txValor_LostFocus() Handles txValor.LostFocus
		txValor.Text = VBLibrary.VB6Methods.Format6(txValor.Text, "#,##0.00", 0, 0)
	End Sub
End Class
