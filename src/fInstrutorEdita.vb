' Drives a form that creates or edits one instructor record, held in oInstrutor, for the company
' in P_EmpCurso. sMostraTela either clears the fields for a new record or reads the stored one
' into them. Change handlers and CRTBAR1_Clicado then save, cancel or close. lfModoEdicao holds
' the state: 0 is viewing, 1 is a new record and 2 is an edited record. lfLoading silences the
' Change handlers while code fills fields, so only user typing counts as an edit. Origin 0 links
' the instructor to a person picked in the matriculation control CRMATR1, and origin 1 takes a
' typed name.
Imports CRToolBar80
Imports CRSelMat80

Friend Class fInstrutorEdita
	Inherits VBLibrary.VB6Form
    	
	Private lfCancela As Short
	''' <summary>
	''' 0 = viewing a stored record, 1 = new record, 2 = stored record with unsaved changes; the
	''' save, cancel and close paths all branch on it.
	''' </summary>
	Private lfModoEdicao As Short
	Private lfTbVz As Short
	''' <summary>
	''' Nonzero (True is stored as -1 in this Short) while code fills the fields; Change handlers do
	''' nothing then.
	''' </summary>
	Private lfLoading As Short
	''' <summary>
	''' 0 = instructor linked to a person from CRMATR1; 1 = external instructor with a typed name.
	''' </summary>
	Private liOrigem As Short
	Private sCodEmp As String = ""
	Private lsTpPessoa As String = ""
	Private liFilial As Short
	''' <summary>
	''' Set to -1 when the selection control reports failure; saving with origin 0 is refused while
	''' it is -1.
	''' </summary>
	Private llCodPessoa As Integer
	Private llMatricula As Integer
	''' <summary>
	''' Shared by loading, saving and the details refresh; its properties carry over between calls,
	''' so each MontaSet first sets CodEmpresa and CodInstrutor.
	''' </summary>
	Private oInstr As oInstrutor = New oInstrutor()
	
    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
        If cbEmpresa.ListIndex > -1 Then
            ' Takes the text before the first hyphen as the company code, e.g. "12-Matriz" gives
            ' "12"; it is also handed to CRMATR1 so person lookups run in that company.
            sCodEmp = Strings.Left(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") - 1)
            CRMATR1.CR_iCodEmpresa = sCodEmp
        End If
    End Sub
	
	Private Sub cmdDadosInstr_Click() Handles cmdDadosInstr.Click
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Hourglass
		
		' The details screen reads the instructor code and name from the shared T_TRN fields.
		T_TRN.T_itrCodInstrutor = txCdInstr.Text
		T_TRN.T_itrNome = txNome.Text
		' Show(1) is modal, so the re-read below runs only after the details screen closes.
		fInstrutorDados.Show(1)
		
		' The details screen saves these fields itself: show what it stored, so that saving here
		' does not write the old values back. The other fields keep what was typed.
		lfLoading = True
		With oInstr
			.CodEmpresa = P_EmpCurso
			.CodInstrutor = txCdInstr.Text
			.TotalSet = False
			' TotalSet is cleared before MontaSet, as in sMostraTela; when Retorno is nonzero the
			' fields keep what was typed.
			.MontaSet()
			If .Retorno = 0 Then
				txEMail.Text = .EndEMail
				txInternet.Text = .EndInternet
				txFormProf.Text = .formProf
				' The curriculum is stored in six parts and joined back into one text box; Save
				' splits it again.
				txCurriculo.Text = .CurriculoBreve & .CurriculoBreve1 & .CurriculoBreve2 & .CurriculoBreve3 & .CurriculoBreve4 & .CurriculoBreve5
			End If
		End With
		lfLoading = 0
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Default
		
	End Sub
	
	''' <summary>
	''' Opens a picklist of category-0 concepts showing code, name and grade range; the pick comes
	''' back through PL1_Change, which also resets the hourglass set here, or through PL1_TrapError
	''' on error.
	''' </summary>
	Private Sub cmdPlist_Click() Handles cmdPlist.Click
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Hourglass
		
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		PL1.Tipo = CRPLst80.crEnumTipoPickList.ePLTABLE
		PL1.Titulo = "Conceitos"
		PL1.Campo1 = "conCodConceito"
		PL1.Campo2 = "conDenominacao"
		PL1.Campo3 = "conIntervaloNotas"
		PL1.TituloCol3 = "Avaliação"
		PL1.Sql = "TRN_CONCEITO WHERE conCategoria=0"
		PL1.SqlOrdCod = "ORDER BY conCodConceito ASC"
		PL1.Ativa()
		
	End Sub
	
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
		
		Dim lErro As Short
		' Reports errors raised by the matriculation selection control under its own title.
		lErro = CR77Lib.oErr.CR_ExibeErros((CodErro), Descricao, 16, "Seleção de Matrícula", Tipo)
		
	End Sub
	
	Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
		
		' Lets pending window messages run before the control's output properties are read.
		VBLibrary.VB6Methods.DoEvents6()
		If Status = True Then
			
			liFilial = CRMATR1.CR_oNroFilial
			llCodPessoa = CRMATR1.CR_oCodPessoa
			llMatricula = CRMATR1.CR_oMatricula
			txNome.Text = CRMATR1.CR_oNomePessoa
			
		Else
			
			' Marks "no person chosen"; the origin-0 check on save stops with message 313.
			llCodPessoa = -1
			
		End If
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo Traps
        Select Case button.Key
            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            ' These keys have no action on this screen.
            Case "INCLUI", "EDITA", "EXCLUI"

            Case "SALVA"

                ' Save only acts in mode 1 or 2; with nothing new or changed it returns silently.
                If (lfModoEdicao = 0) Then
                    Exit Sub
                End If

                If VBLibrary.VB6Methods.Len6(txCdInstr.Text) = 0 Then
                    Call oErr.CR_Msg(13, vbCritical, "Crítica")
                    txCdInstr.SetFocus()
                    Exit Sub
                End If

                If Trim(txNome.Text) = "" Then
                    Call oErr.CR_Msg(14, vbCritical, "Crítica")
                    txNome.SetFocus()
                    Exit Sub
                End If

                If Trim(txValorHora.Text) = "" Then
                    ' An empty hourly rate is saved as 0 rather than failing the numeric check.
                    txValorHora.Text = 0
                End If

                If Not VBLibrary.VB6Methods.IsNumeric6(txValorHora.Text) Then
                    Call oErr.CR_Msg(24, vbCritical, "Crítica")
                    txValorHora.SetFocus()
                    Exit Sub
                End If

                If optOrigInstr(0).Value = True Then
                    If llCodPessoa = -1 Then
                        Call oErr.CR_Msg(313, vbCritical, "Crítica")
                        Exit Sub
                    End If
                End If

                ' A stored record whose nationality is neither 1 nor 2 loads with both options
                ' clear, so it cannot be saved until one is chosen.
                If opNacProf(0).Value = False And opNacProf(1).Value = False Then
                    VBLibrary.VB6Methods.MsgBox6("Informe a nacionalidade do instrutor!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Hourglass

                With oInstr
                    .CodEmpresa = P_EmpCurso
                    .CodInstrutor = txCdInstr.Text
                    .Nome = txNome.Text
                    .Origem = liOrigem
                    .ValorHoraAula = txValorHora.Text
                    ' The person-link fields are written only for origin 0; for origin 1 those
                    ' properties keep whatever oInstr already holds.
                    If liOrigem = 0 Then
                        .CodEmpOrigem = sCodEmp
                        .NroFilialOrigem = liFilial
                        .TipoPessoa = ""
                        .CodPessoa = llCodPessoa
                        .NroMatricula = llMatricula
                    End If
                    .Conceito = txConceito.Text
                    .EndEMail = txEMail.Text
                    .EndInternet = txInternet.Text
                    ' Splits the curriculum into 250-character parts, with the last part taking
                    ' the rest: 600 characters give parts of 250, 250 and 100, and the other three
                    ' are empty.
                    .CurriculoBreve = Strings.Left(txCurriculo.Text, 250)
                    .CurriculoBreve1 = Mid(txCurriculo.Text, 251, 250)
                    .CurriculoBreve2 = Mid(txCurriculo.Text, 501, 250)
                    .CurriculoBreve3 = Mid(txCurriculo.Text, 751, 250)
                    .CurriculoBreve4 = Mid(txCurriculo.Text, 1001, 250)
                    .CurriculoBreve5 = Mid(txCurriculo.Text, 1251)
                    .formProf = txFormProf.Text
                    If opNacProf(0).Value = True Then
                        .NacProf = 1
                    ElseIf opNacProf(1).Value = True Then
                        .NacProf = 2
                    Else
                        .NacProf = 0
                    End If
                    ' Salva receives the current mode, which is 1 for a new record and 2 after
                    ' edits.
                    .Salva(lfModoEdicao)
                    ' Retorno above 2 is shown as a message code. 0 is logged to the audit trail
                    ' and sMostraTela(3) reloads the record in view mode. 1 or 2 clicks the
                    ' passive toolbar button.
                    If .Retorno > 2 Then
                        Call CR77Lib.oErr.CR_Msg((.Retorno), vbCritical, "Salva")
                    Else
                        If .Retorno = 0 Then
                            ' Audit text looks like "Instrutores/Inclui/Cód.:15" for a new record
                            ' and "Instrutores/Edita/Cód.:15" otherwise.
                            CR77Lib.oAudit.CR_Registra("Instrutores/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cód.:" & txCdInstr.Text)
                            Call sMostraTela(3)
                        Else
                            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.ePassivo)
                        End If
                    End If
                End With

            Case "CANCELA"

                ' A new record has no stored version to return to, so the form closes; the mode is
                ' cleared first so QueryUnload does not ask to save.
                If (lfModoEdicao = 1) Then
                    lfModoEdicao = 0
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eDesabilitado)
                    CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eDesabilitado)
                    ' Otherwise sMostraTela(0) re-reads the stored record and discards the edits,
                    ' then the mode returns to viewing.
                    Call sMostraTela(0)
                    lfModoEdicao = 0
                End If

        End Select

Escapar:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Default

        Exit Sub
' Any error in the toolbar handler is shown and routed to Escapar, so the hourglass is always
' reset.
Traps:
        Dim lErro As Short
        lErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16 Or vbOKOnly, "Operação", 0)
        Resume Escapar

    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call CR77Lib.setaHelpContextID(Me)
		Icon = FMDI.Icon
        ' Centers the form over the MDI parent.
        Top = (MDITrein.Height - Height) / 2
        Left = (MDITrein.Width - Width) / 2
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0002200")
        ' The connection must be set before any MontaSet or Salva call.
        oInstr.BD = HSIS.BDConexao
        optOrigInstr(0).Value = True
        ' Origin 0 is the default; the click handler is called directly so the dependent controls
        ' follow the option.
        Call optOrigInstr_Click(0)

        lblConceito.Caption = ""

        Call oTRNObj.TRN_sCarregaEmpresas(cbEmpresa)

        ' The selection control is set to collaborators at their latest situation before it
        ' starts; if starting fails, the form closes.
        With MATRIC
            .Cadastro = crEnumTipoCadastro.eCadTodos
            .Pessoa = crEnumTipoPessoa.ePessoaColaborador
            .Situacao = crEnumUltimaSituacao.eUltimaAtual
            .PermiteSelecao = True
        End With
        If CR_fStartMATRIC(CRMATR1) = False Then
            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub
        End If

        ' A caller passing T_itrModoAbre = 0 gets a blank new record; otherwise the code it passed
        ' in T_itrCodInstrutor is loaded.
        If T_TRN.T_itrModoAbre = 0 Then
            Call sMostraTela(1)
        Else
            txCdInstr.Text = T_TRN.T_itrCodInstrutor
            Call sMostraTela(0)
        End If

    End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		
		' With unsaved work, Yes triggers Save and cancels the close so the form stays open; No
		' closes without saving.
		If lfModoEdicao <> 0 Then
			If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", vbQuestion + vbYesNo, "Aviso") = vbYes Then
				Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.eSalva)
				Cancel = -1
			End If
		End If
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
	End Sub
	
	''' <summary>
	''' Marks a nationality change as an edit; a new record (mode 1) keeps mode 1.
	''' </summary>
	Private Sub opNacProf_Click(ByRef Index As Short)
		
		If lfLoading = 0 Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eFoco)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eFoco)
			End If
		End If
		
	End Sub
	
	Private Sub optOrigInstr_Click(ByRef Index As Short)
		
		On Error Resume Next
		
        ' Origin 0 disables the name, which comes from the selected person, picks the first
        ' company, and enables the person frame only for a new record. Origin 1 clears the company
        ' and disables the frame.
        If optOrigInstr(0).Value = True Then
            liOrigem = 0
            txNome.Enabled = False
            cbEmpresa.ListIndex = 0
            If lfModoEdicao = 1 Then
                frColab.Enabled = True
            End If
        Else
            liOrigem = 1
            txNome.Enabled = True
            cbEmpresa.ListIndex = -1
            frColab.Enabled = False
        End If

    End Sub
	
	''' <summary>
	''' pOper 1 clears the fields for a new record. 2 clears them and stops in view mode without
	''' reading. 3 and 4 disable Save, set view mode and read the record. 0 has no case and reads
	''' without touching the buttons or the mode.
	''' </summary>
	Private Sub sMostraTela(ByRef pOper As Short)
		
        Dim lRet As Short
        On Error GoTo Trata
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Hourglass
        Select Case pOper
            Case 1
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eFoco)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eFoco)
                ' The mode is set to 1 before clearing the fields, so the Change handlers those
                ' clears trigger leave it at 1.
                lfModoEdicao = 1
                optOrigInstr(0).Enabled = True
                optOrigInstr(1).Enabled = True
                txCdInstr.Text = ""
                txNome.Text = ""
                txValorHora.Text = ""
                txConceito.Text = ""
                lblConceito.Caption = ""
                txEMail.Text = ""
                txInternet.Text = ""
                txCurriculo.Text = ""
                txFormProf.Text = ""
                opNacProf(0).Value = True
                txCdInstr.Enabled = True
                optOrigInstr(0).Value = True
                Call optOrigInstr_Click(0)
                cmdDadosInstr.Enabled = False
                cbEmpresa.Enabled = True
                CRMATR1.CR_iBloqueado = False
                txCdInstr.SetFocus()
                GoTo Escapar
            Case 2
                ' lfLoading is raised so clearing the fields does not mark the record as edited.
                lfLoading = True
                txCdInstr.Enabled = False
                txNome.Text = ""
                txValorHora.Text = ""
                txConceito.Text = ""
                lblConceito.Caption = ""
                txEMail.Text = ""
                txInternet.Text = ""
                txCurriculo.Text = ""
                txFormProf.Text = ""
                opNacProf(0).Value = True
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eDesabilitado)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eDesabilitado)
                lfLoading = 0
                lfModoEdicao = 0
                GoTo Escapar
            Case 4
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eDesabilitado)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eDesabilitado)
                lfModoEdicao = 0
            Case 3
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eDesabilitado)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eDesabilitado)
                lfModoEdicao = 0
        End Select
        ' Reads the instructor whose code is in the text box; the code is also kept in T_TRN for
        ' the details screen.
        lfLoading = True
        T_TRN.T_itrCodInstrutor = txCdInstr.Text
        With oInstr
            .CodEmpresa = P_EmpCurso
            .CodInstrutor = T_TRN.T_itrCodInstrutor
            .TotalSet = False
            .MontaSet()
            ' When the read fails, the fields stay as they are and lfLoading is reset before
            ' leaving.
            If .Retorno <> 0 Then
                lfLoading = 0
                GoTo Escapar
            End If
            frColab.Enabled = False
            If .Origem = 0 Then
                optOrigInstr(0).Value = True
                cmdDadosInstr.Enabled = False
                sCodEmp = .CodEmpOrigem
                Call CR_sSetCbEmpresa(sCodEmp, cbEmpresa)
                llCodPessoa = .CodPessoa

                ' Shows the linked person in the selection control and locks it, because an
                ' existing record's link is not changed here.
                lRet = CRMATR1.CR_SetPessoa(llCodPessoa)
                txNome.Enabled = False
                CRMATR1.CR_iBloqueado = True
            Else
                optOrigInstr(1).Value = True
                txNome.Enabled = True
                txNome.Text = .Nome
                cmdDadosInstr.Enabled = True
                CRMATR1.CR_Reset()
                CRMATR1.CR_iBloqueado = True
            End If
            txCdInstr.Text = .CodInstrutor
            ' Displays the rate with grouping and two decimals, e.g. 1234.5 as "1,234.50" where
            ' those are the locale's separators.
            txValorHora.Text = VBLibrary.VB6Methods.Format6(.ValorHoraAula, "#,##0.00", 0, 0)
            txConceito.Text = .Conceito
            lblConceito.Caption = oTRNObj.TRN_fGetConceito(txConceito.Text, 0)
            txEMail.Text = .EndEMail
            txInternet.Text = .EndInternet
            txCurriculo.Text = .CurriculoBreve & .CurriculoBreve1 & .CurriculoBreve2 & .CurriculoBreve3 & .CurriculoBreve4 & .CurriculoBreve5
            txFormProf.Text = .formProf
            ' Nationality 1 selects option 0 and 2 selects option 1; any other value leaves both
            ' clear.
            If .NacProf = 1 Then
                opNacProf(0).Value = True
            ElseIf .NacProf = 2 Then
                opNacProf(1).Value = True
            Else
                opNacProf(0).Value = False
                opNacProf(1).Value = False
            End If
        End With
        ' A loaded record's code, origin and tab order are locked; sMostraTela(1) re-enables the
        ' code and origin options.
        txCdInstr.Enabled = False
        txCdInstr.TabStop = False
        txNome.TabStop = False
        txValorHora.TabStop = False
        optOrigInstr(0).Enabled = False
        optOrigInstr(1).Enabled = False
        lfLoading = 0
Escapar:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Default
        Exit Sub
Trata:
        ' Error code 5 from the handler resumes at the next statement; any other result resets the
        ' pointer and exits.
        lRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        If lRet = 5 Then
            Resume Next
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Default
    End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' Retorno1 is the concept code and Retorno2 its description; the code's Change handler
		' marks the record as edited.
		txConceito.Text = PL1.Retorno1
		lblConceito.Caption = PL1.Retorno2
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Default
		
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		
		' Picklist errors are reported, and the hourglass from cmdPlist_Click is cleared.
		Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.VB6Default
		
	End Sub
	
	Private Sub txConceito_Change() Handles txConceito.Change
		
		' Same pattern for each edit field: when a user edit happens outside loading, mode 0
		' becomes 2 and Save and the passive button get focus state; mode 1 stays as a new record.
		If lfLoading = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eFoco)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eFoco)
			End If
		End If
		
	End Sub
	
	Private Sub txCurriculo_Change() Handles txCurriculo.Change
		
		' A curriculum edit marks the record as changed, unless code is filling the field.
		If lfLoading = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eFoco)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eFoco)
			End If
		End If
		
	End Sub
	
	Private Sub txEMail_Change() Handles txEMail.Change
		
		' An e-mail edit marks the record as changed.
		If lfLoading = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eFoco)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eFoco)
			End If
		End If
		
	End Sub
	
	Private Sub txFormProf_Change() Handles txFormProf.Change
		
		' A change to the professional training field marks the record as changed.
		If lfLoading = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eFoco)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eFoco)
			End If
		End If
		
	End Sub
	
	Private Sub txInternet_Change() Handles txInternet.Change
		
		' A change to the internet address marks the record as changed.
		If lfLoading = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eFoco)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eFoco)
			End If
		End If
		
	End Sub
	
	Private Sub txNome_Change() Handles txNome.Change
		
		' For origin 0 the name is filled from the selection control while not loading, which also
		' counts as an edit.
		If lfLoading = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eFoco)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eFoco)
			End If
		End If
		
	End Sub
	
	Private Sub txValorHora_Change() Handles txValorHora.Change
		
		' The rate field is also set by code on save when empty; by then the mode is already 1 or
		' 2.
		If lfLoading = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.eSalva, crEnumTBBotaoStatus.eFoco)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.ePassivo, crEnumTBBotaoStatus.eFoco)
			End If
		End If
		
	End Sub
End Class
