' Form for adding or editing one factor-and-degree entry of the selection identified by
' I_PERFIL.P_pflIdentif. Form_Load picks include or edit mode from I_PERFIL.P_prfModoEdicao; in
' edit mode it reads the stored record through oIdFat and unpacks its Ligacao number into three
' option groups. The PL1 pick list chooses the factor group, which then enables the factor picker
' backed by T_TRN.oFator. Saving packs the options back into Ligacao and reports success to the
' caller through T_TRN.T_Retorno. The lfLoading flag keeps control changes made during loading
' from turning on the Gravar toolbar button.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class f76SelecaoFatorEdita
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' Record object for the selection's factor row, used both to read it in Form_Load and to write
	''' it on save; its database connection is set in Form_Load.
	''' </summary>
	Private oIdFat As New o76TrnSelecaoFator
	''' <summary>
	''' True only while Form_Load fills the controls, so the change handlers leave the Gravar button
	''' alone.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' Mode passed to oIdFat.Salva, set in Form_Load to ModoExibe for an existing entry or
	''' ModoEdita for a new one.
	''' </summary>
	Private liModoEdicao As Short
	''' <summary>
	''' The optLig choice (0, 1 or 2) that forms the lowest part of Ligacao; it stays 0 until
	''' optLig_Click runs.
	''' </summary>
	Private iLigacao As Short

    Public opCond As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' The array is built from opGF_001 then opGF_000, so opGF(0) is the control named opGF_001.
    ''' </summary>
    Public opGF As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public chkParent As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public optLig As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()

        'Add any initialization after the InitializeComponent() call
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opCond = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCond_000, opCond_001})
        opGF = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGF_001, opGF_000})
        chkParent = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {chkParent_000, chkParent_001})
        optLig = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optLig_000, optLig_001, optLig_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Keeps the two parenthesis boxes exclusive: checking one clears and disables the other, and
    ''' when neither is checked both are re-enabled; if both read checked, index 0 wins because its
    ''' case is tested first.
    ''' </summary>
    Private Sub chkParent_Click(ByRef Index As Short)

        Select Case True
            Case chkParent(0).Value = System.Windows.Forms.CheckState.Checked
                chkParent(1).Value = System.Windows.Forms.CheckState.Unchecked
                chkParent(1).Enabled = False
            Case chkParent(1).Value = System.Windows.Forms.CheckState.Checked
                chkParent(0).Value = System.Windows.Forms.CheckState.Unchecked
                chkParent(0).Enabled = False
            Case Else
                chkParent(0).Value = System.Windows.Forms.CheckState.Unchecked
                chkParent(0).Enabled = True
                chkParent(1).Value = System.Windows.Forms.CheckState.Unchecked
                chkParent(1).Enabled = True
        End Select

        If Not lfLoading Then CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTGravar, 1)

    End Sub

	''' <summary>
	''' Wired in New. SALVA writes the factor and degree into the selection in I_PERFIL through oIdFat
	''' (inserting when liModoEdicao is ModoEdita), packing the options into Ligacao as Form_Load
	''' unpacks them, and closes with T_Retorno True. SAI and CANCELA close without saving.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
		' Any runtime error, such as CShort overflowing on a large degree, jumps to TrataErro and
		' leaves the form open.
		On Error GoTo TrataErro
		Select Case button.Key
			Case "SAI", "CANCELA"
				VBLibrary.VB6Methods.Unload6(Me)
			Case "SALVA"
				' Both the group code and the factor code must be non-blank before anything is
				' written.
				If Trim(lblCodGrupoFator.Caption) = "" Or Trim(txCdFator.Text) = "" Then
					CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
					Exit Sub
				End If
				' The degree must be numeric; otherwise the user gets message 168 and focus
				' returns to the field.
				If Not VBLibrary.VB6Methods.IsNumeric6(txGrau.Text) Then
					CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
					txGrau.SetFocus()
					Exit Sub
				End If
				With oIdFat
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.CodIdent = I_PERFIL.P_pflIdentif
					.CodGrupoFator = lblCodGrupoFator.Caption
					.CodFator = txCdFator.Text
					.CodGrau = CShort(txGrau.Text)
					.AbreParentese = chkParent(0).Value
					.FechaParentese = chkParent(1).Value
					' Ligacao = 6 for the second opGF option + 3 for the second opCond option +
					' iLigacao; for example opGF(1), opCond(0) and optLig(1) give 6 + 0 + 1 = 7,
					' which Form_Load decodes back to the same three choices.
					.Ligacao = If(opGF(1).Value, 6, 0) + If(opCond(1).Value, 3, 0) + iLigacao
					.Salva(liModoEdicao)
					' A nonzero Retorno keeps the form open so the user can correct the entry.
					If .Retorno = 0 Then
						T_TRN.T_Retorno = True
						VBLibrary.VB6Methods.Unload6(Me)
					End If
				End With
		End Select
		Exit Sub
TrataErro:
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub

	''' <summary>
	''' Sets up PL1 to list group codes and names from CAD_GRUPO_FATOR, sortable by code or by name;
	''' the chosen row arrives in PL1_Change.
	''' </summary>
	Private Sub cmdPickList_Click() Handles cmdPickList.Click
        With PL1
            .Tipo = 0
            .Campo1 = "CodGrupoFator"
            .Campo2 = "DenominacaoGrupo"
            .Sql = "CAD_GRUPO_FATOR"
            .SqlOrdCod = "CodGrupoFator"
            .SqlOrdAlfa = "DenominacaoGrupo"
            .Ativa()
        End With
	End Sub

	Private Sub cmdPLst_Click() Handles cmdPlst.Click

        Dim oFatorMgr As CRFatorMgr80.CRGerenciadorFatores


        ' Uses the shared factor manager held by T_TRN, restricted to the selected group, and
        ' copies back the chosen factor's code, name and degree order.
        oFatorMgr = T_TRN.oFator
        With oFatorMgr
            .CR_ModoOperacao = CRFatorMgr80.crEnumFATORModo.crFATORedita
            .CR_CodGrupoFator = lblCodGrupoFator.Caption
            Dim iRet As Short = CInt(.CR_Exibe())
            txCdFator.Text = .CR_CodFator
            lblFator.Caption = .CR_DenominacaoFator
            txGrau.Text = .CR_OrdemGrau
        End With

		' Releases only this local reference; T_TRN.oFator keeps the manager.
		oFatorMgr = Nothing

	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		
		
		
        CR77Lib.setaHelpContextID(Me)
		
        CR77LibView.CR_s76CenterForm(Me)
		
		CRTBAR1.CR_SetBarra("00022")
		
		' Cleared at load so the caller sees True only after a successful save.
		T_TRN.T_Retorno = False
		
		lblFator.Caption = ""
        lblGrupofator.Caption = ""

        'UPGRADE_WARNING: Couldn't resolve default property of object chkParent(0). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        chkParent(0).Value = System.Windows.Forms.CheckState.Unchecked
        'UPGRADE_WARNING: Couldn't resolve default property of object chkParent(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        chkParent(1).Value = System.Windows.Forms.CheckState.Unchecked

        ' Set after the parenthesis boxes are reset, so only the loading steps below are shielded
        ' from enabling Gravar.
        lfLoading = True

        oIdFat.BD = CR77LibLogin.HSIS.BDConexao

        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
        End With

        ' Only ModoExibe loads an existing entry; any other mode opens a blank form for inclusion.
        Select Case I_PERFIL.P_prfModoEdicao
            Case ModoEdicao.ModoExibe
                liModoEdicao = ModoEdicao.ModoExibe
                lblTitulo.Caption = "Edita Fator e Grau"
                lblCodGrupoFator.Caption = I_PERFIL.P_prfCodGrupoFator
                lblGrupofator.Caption = CR77Lib.oModObj.CR_f76GetNomeGrupoFator(I_PERFIL.P_prfCodGrupoFator)
                txCdFator.Text = I_PERFIL.P_prfCodFator
                txGrau.Text = I_PERFIL.P_prfNroGrau

                cmdPickList.Enabled = False
                With oIdFat
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodIdent = I_PERFIL.P_pflIdentif
                    .CodGrupoFator = I_PERFIL.P_prfCodGrupoFator
                    .CodFator = txCdFator.Text
                    .CodGrau = I_PERFIL.P_prfNroGrau

                    ' With TotalSet False, MontaSet reads the single record matching the keys set
                    ' above; Retorno 0 means it was found.
                    .TotalSet = False
                    .MontaSet()

                    If .Retorno = 0 Then
                        lblFator.Caption = .Denominacao
                        ' Inverse of the packing on save: values 6 to 11 select opGF(1), values
                        ' whose remainder by 6 is 3 to 5 select opCond(1), and the remainder by 3
                        ' picks optLig; values outside 0 to 11 leave the options unset.
                        Select Case .Ligacao
                            Case 0
                                opCond(0).Value = True
                                optLig(0).Value = True
                                opGF(0).Value = True
                            Case 1
                                opCond(0).Value = True
                                optLig(1).Value = True
                                opGF(0).Value = True
                            Case 2
                                opCond(0).Value = True
                                optLig(2).Value = True
                                opGF(0).Value = True
                            Case 3
                                opCond(1).Value = True
                                optLig(0).Value = True
                                opGF(0).Value = True
                            Case 4
                                opCond(1).Value = True
                                optLig(1).Value = True
                                opGF(0).Value = True
                            Case 5
                                opCond(1).Value = True
                                optLig(2).Value = True
                                opGF(0).Value = True
                            Case 6
                                opCond(0).Value = True
                                optLig(0).Value = True
                                opGF(1).Value = True
                            Case 7
                                opCond(0).Value = True
                                optLig(1).Value = True
                                opGF(1).Value = True
                            Case 8
                                opCond(0).Value = True
                                optLig(2).Value = True
                                opGF(1).Value = True
                            Case 9
                                opCond(1).Value = True
                                optLig(0).Value = True
                                opGF(1).Value = True
                            Case 10
                                opCond(1).Value = True
                                optLig(1).Value = True
                                opGF(1).Value = True
                            Case 11
                                opCond(1).Value = True
                                optLig(2).Value = True
                                opGF(1).Value = True
                        End Select
                        ' The stored parenthesis flags go straight into the checkbox values,
                        ' matching how they are saved.
                        chkParent(0).Value = .AbreParentese
                        chkParent(1).Value = .FechaParentese

                    End If
                End With

            Case Else

                liModoEdicao = ModoEdicao.ModoEdita
                lblTitulo.Caption = "Inclui Fator e Grau"
                lblCodGrupoFator.Caption = ""
                txCdFator.Text = ""
                txGrau.Text = ""
                optLig(0).Value = True
                opCond(0).Value = True
                opGF(0).Value = True
                ' In include mode the toolbar gets a different layout string than the "00022" set
                ' above.
                CRTBAR1.CR_SetBarra("00021")
                cmdPickList.Enabled = True
        End Select
        lfLoading = False

    End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Errors are ignored so the unload always finishes and the databases are closed.
		On Error Resume Next
		
		'UPGRADE_NOTE: Object oIdFat may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		oIdFat = Nothing
        ' Closes the databases held by the shared HSIS login object.
        CR77LibLogin.HSIS.CloseBDs()
	End Sub

    Private Sub opCond_Click(ByRef Index As Short)
        If Not lfLoading Then CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTGravar, 1)
    End Sub

    Private Sub opGF_Click(ByRef Index As Short)
        If Not lfLoading Then CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTGravar, 1)
    End Sub

	Private Sub optLig_Click(ByRef Index As Short)
		' If neither of the first two options is selected, the value falls through to 2.
		If optLig(0).Value Then
			iLigacao = 0
		ElseIf optLig(1).Value Then 
				iLigacao = 1
		Else
				iLigacao = 2
		End If
		If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTGravar, 1)
			
		End If
	End Sub

	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' Status True means a group was picked: its code is also written to
		' I_PERFIL.P_prfCodGrupoFator and the factor picker is enabled; otherwise the factor code
		' is cleared and the picker disabled.
		If Status Then
			
			lblCodGrupoFator.Caption = CStr(PL1.Retorno1)
			I_PERFIL.P_prfCodGrupoFator = lblCodGrupoFator.Caption
			lblGrupofator.Caption = CStr(PL1.Retorno2)
			cmdPlst.Enabled = True
			
		Else
			
			txCdFator.Text = ""
			cmdPlst.Enabled = False
			
		End If
		
		' The pointer is restored in both outcomes and in PL1_TrapError.
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub

	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		' Pick list errors are only shown to the user; the form state is left unchanged.
		Dim iRet As Short = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

    Private Sub txCdFator_Change() Handles txCdFator.Change
        ' Typing or picking a factor marks the entry as changed once loading is over.
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTGravar, 1)
        End If
    End Sub

    Private Sub txGrau_Change() Handles txGrau.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTGravar, 1)
        End If
    End Sub
End Class
