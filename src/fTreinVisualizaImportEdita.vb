' Maintains one participant record of an import movement, keyed by company, course, event and
' person, along with its situation code, for both insertion and editing. The oImpPart object
' carries data both ways: sMostraTela loads it from the shared T_ipp* values into the screen, and
' the SALVA toolbar action writes the screen back through BuscaChave and Salva. The company,
' branch and person-type combos set CdEmp, liFilial, lsTpPess and lsCdAgrMat, which scope the
' registration picklist and the person lookup. lfLoading and lfTbVz silence the change handlers
' during programmatic filling, and lfModoEdicao tracks view, insert or edited state across every
' handler.
Imports VBLibrary.VBRUN
Imports CRToolBar80
Imports CRPLst80
Imports VB = Microsoft.VisualBasic

Partial Friend Class fTreinVisualizaImportEdita

	''' <summary>
	''' Buffer for the record being shown or saved; Form_Load must assign its connection before
	''' sMostraTela calls MontaSet.
	''' </summary>
	Private oImpPart As New oImpParticip
    Private lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Edit state: 0 is view only, 1 is a new record, and 2 is an existing record the user has
    ''' changed; Salva receives it directly.
    ''' </summary>
    Private lfModoEdicao As Short
	Private lfTbVz As Short 'Controle indicador de mudança na combo, sem ativacao de botao salvar
	''' <summary>
	''' While nonzero, the text and situation change handlers return at once, so filling fields from
	''' code never marks the form as changed.
	''' </summary>
	Private lfLoading As Short
	Private lfloadingMsk(1) As Short
    Private CdEmp As String = ""
    Private lsCdAgrMat As String = ""
    Private lsTpPess As String = ""
    ''' <summary>
    ''' Branch number for registration searches; 0 stands for "TODAS" and drops the branch filter
    ''' from the picklist query.
    ''' </summary>
    Private liFilial As Short

	''' <summary>
	''' Person code resolved from the registration number; 0 means not yet resolved (txMatr_Change
	''' resets it) and -1 means the lookup found nobody.
	''' </summary>
	Private llCodPess As Integer  'Codigo da pessoa (para Importação de matriculas)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_002, cmdPlst_000, cmdPlst_001})
        MyBase.ObjectIsInitializing = False
    End Sub

	''' <summary>
	''' Selects the combo entries that match a loaded record, matching the company on its first 3
	''' characters, the branch by numeric value and the person type on its first 2 characters. Each
	''' assignment fires that combo's Click handler, so the company must be selected first: its
	''' handler reloads cbFilial before the branch is searched. When nothing matches, the combo
	''' keeps its current selection.
	''' </summary>
	Private Sub sSetaColabOrigem(ByVal pEmp As String, ByVal pFil As Short, ByVal pTpPess As String)

		On Error Resume Next

		Dim liCount As Short
		
		For liCount = 0 To cbEmpresa.ListCount - 1
			If VB.Left(cbEmpresa.List(liCount), 3) = pEmp Then
				cbEmpresa.ListIndex = liCount
				Exit For
			End If
		Next liCount
		
		For liCount = 0 To cbFilial.ListCount - 1
			If Val(cbFilial.List(liCount)) = pFil Then
				cbFilial.ListIndex = liCount
				Exit For
			End If
		Next liCount
		
		For liCount = 0 To cbTpPess.ListCount - 1
			If VB.Left(cbTpPess.List(liCount), 2) = pTpPess Then
				cbTpPess.ListIndex = liCount
				Exit For
			End If
		Next liCount
		
    End Sub
	
	''' <summary>
	''' Mode 1 clears the key fields for a new record and exits with lfLoading still set, leaving
	''' Form_Load to clear it. Mode 3 disables save and cancel and returns to view mode. Any other
	''' value, such as 0, skips both cases and only reloads the record named by T_ippCodCurso,
	''' T_ippCodEvento and T_ippCodPessoa. If MontaSet reports a nonzero Retorno, the screen is left
	''' as it was.
	''' </summary>
	Private Sub sMostraTela(ByVal pOper As Short)

		On Error GoTo Erro_sMostraTela
		
		
		Me.MousePointer = MousePointerConstants.vbHourglass
		
		Select Case pOper
			
			Case 1 'Inclusao
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_SALVA, crEnumTBBotaoStatus.LIBERADO)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_CANCELA, crEnumTBBotaoStatus.LIBERADO)
				
				
				lfModoEdicao = 1
				lfLoading = True
				lfloadingMsk(0) = True
				lfloadingMsk(1) = True
				
				txCodCurso.Text = ""
				txCodEvento.Text = ""
				txMatr.Text = ""
                cbSituacao.ListIndex = 0

				
				frChave.Enabled = True
				cmdPlst(0).SetFocus()
				
				Me.MousePointer = MousePointerConstants.vbDefault
				Exit Sub
				
			Case 3 'Exibicao 
				
				lfTbVz = 0
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_SALVA, crEnumTBBotaoStatus.DESABILITADO)
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_CANCELA, crEnumTBBotaoStatus.DESABILITADO)
				
				lfModoEdicao = 0
				
		End Select
		
		lfLoading = True
		lfloadingMsk(0) = True
		lfloadingMsk(1) = True
		
        With oImpPart
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_ippCodCurso
            .CodEvento = T_ippCodEvento
            .CodPessoa = T_ippCodPessoa
            .TotalSet = False
            .MontaSet()


            If .Retorno = 0 Then

                txCodCurso.Text = .CodCurso
                txCodEvento.Text = .CodEvento

                With oTRNObj
                    .TRN_CodEmpresa = P_EmpCurso

                    lblCurso.Caption = .TRN_fGetNomeCurso(oImpPart.CodCurso)
                    lblEvento.Caption = .TRN_fGetNomeEvento(oImpPart.CodCurso, oImpPart.CodEvento)

                End With

                CdEmp = .CodEmpMte
                liFilial = .NroFilial
                lsTpPess = .TipoPessoa

                txMatr.Text = .NroMatrExterno

                lblNomeCol.Caption = .NomeExtenso


                llCodPess = .CodPessoa
                sSetaColabOrigem(CdEmp, liFilial, lsTpPess)


                ' Only codes 0 to 3 are shown; any other value keeps the current selection.
                If .Situacao >= 0 And .Situacao <= 3 Then
                    cbSituacao.ListIndex = .Situacao
                End If

                ' Locks the key frame so a loaded record's course, event and registration cannot
                ' be repointed.
                frChave.Enabled = False

            End If

        End With

        lfLoading = False

        Me.MousePointer = MousePointerConstants.vbDefault

		Exit Sub
		
Erro_sMostraTela: 
        Dim loKey As Short

		' If the handler answers Ignore, execution resumes after the failing statement; any other
		' answer ends the display.
		loKey = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        If loKey = vbIgnore Then
            Resume Next
        End If

        Me.MousePointer = MousePointerConstants.vbDefault

	End Sub
	
	Private Sub cbEmpresa_Click() Handles cbEmpresa.Click

		' Takes the company code before the first dash, so "001-Name" yields "001", and then
		' reloads the branch list for that company.
		CdEmp = VB.Left(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") - 1)
		
		oTRNObj.TRN_sCarregaFiliais(CdEmp, cbFilial, CBool(P_InsNumMatr = 1))
		
	End Sub

	Private Sub cbFilial_Click() Handles cbFilial.Click
		
		' "TODAS" maps to branch 0; any other entry uses its leading number, so "12 - Centre"
		' gives 12.
		If cbFilial.Text = "TODAS" Then
			liFilial = 0
		Else
            liFilial = Val(cbFilial.Text)
		End If

	End Sub

	Private Sub cbSituacao_Click() Handles cbSituacao.Click

		If lfLoading Or lfTbVz Then Exit Sub

		' A new record stays in mode 1; only an existing record moves to mode 2 and unlocks save
		' and cancel.
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_SALVA, crEnumTBBotaoStatus.LIBERADO)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_CANCELA, crEnumTBBotaoStatus.LIBERADO)
		End If
						
    End Sub
	
	Private Sub cbTpPess_Click() Handles cbTpPess.Click
	    
		Dim lsTp As String
		Dim liPos As Short
		
		lsTp = cbTpPess.Text
		liPos = InStr(lsTp, "-")
		
		' An entry without a dash clears both the person type and the grouping, which the
		' registration picklist then filters on as an empty value.
		If liPos = 0 Then
            lsCdAgrMat = ""
			lsTpPess = ""
			Exit Sub
		End If
		
		lsTpPess = VB.Left(lsTp, liPos - 1)
		
        ' The grouping found here for the chosen person type becomes the mteCodAgrupMatr filter
        ' and is also passed to the person lookup.
        liPos = oFAD.CR_fGetAgrupMatricula(lsTpPess, lsCdAgrMat)
		
    End Sub

    ''' <summary>
    ''' Builds the picklist query for the chosen index, doubling single quotes in every embedded
    ''' value. The hourglass set here is cleared by PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim lsWhere As String = ""

        Me.MousePointer = MousePointerConstants.vbHourglass

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao

            .Tipo = crEnumTipoPickList.CR_PL_DEFAULT

            .Indice = Index

            Select Case Index

                ' Lists only the company's courses whose crsHabilitado is 0 or null.
                Case 0
                    .Titulo = "Cursos"
                    .Campo1 = "crsCodCurso"
                    .Campo2 = "crsTituloCurso"
                    .Sql = "TRN_CURSO WHERE crsCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'" _
                        & " AND (crsHabilitado = 0" _
                        & " OR crsHabilitado Is Null)"
                    .SqlOrdCod = "ORDER BY crsCodCurso ASC"
                    .SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"

                ' Events are restricted to the course typed in txCodCurso; txCodCurso_Change
                ' disables this button while the course is empty.
                Case 1
                    .Titulo = "Eventos"
                    .Campo1 = "eveCodEvento"
                    .Campo2 = "eveTituloEvento"
                    lsWhere = "TRN_EVENTO WHERE eveCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                    lsWhere = lsWhere & " AND eveCodCurso='" & Replace(txCodCurso.Text, "'", "''") & "'"
                    lsWhere = lsWhere & " AND eveSituacao=1"
                    .Sql = lsWhere
                    .SqlOrdCod = "ORDER BY eveCodEvento ASC"
                    .SqlOrdAlfa = "ORDER BY eveTituloEvento ASC"

                Case 2

                    'Crítica se não tiver carregado filiais.
                    If cbFilial.ListCount = 0 Then
                        oErr.CR_Msg(134, 16, "Crítica")
                        Me.MousePointer = MousePointerConstants.vbDefault
                        Exit Sub
                    End If

                    .Tipo = crEnumTipoPickList.CR_PL_DE_MATRICULA_EXTERNA
                    ' With CdEmp "001", branch 2 and grouping "A", this yields MATRICULA_EXTERNA
                    ' WHERE mteCodEmpresa='001' AND mteNroFilial=2 AND mteCodAgrupMatr='A' AND
                    ' mteCandidato=0 AND mteUltSituacao<>'3'.
                    lsWhere = "MATRICULA_EXTERNA WHERE mteCodEmpresa='" & Replace(CdEmp, "'", "''") & "'"
                    If liFilial <> 0 Then
                        lsWhere = lsWhere & " AND mteNroFilial=" & CStr(liFilial)
                    End If
                    lsWhere = lsWhere & " AND mteCodAgrupMatr='" & Replace(lsCdAgrMat, "'", "''") & "'"
                    lsWhere = lsWhere & " AND mteCandidato=0"
                    lsWhere = lsWhere & " AND mteUltSituacao<>'3'"

                    .Titulo = "Matrículas"
                    .Campo1 = "mteNroMatrExterno"
                    .Campo2 = "mteNomeExtenso"
                    .Sql = lsWhere
                    .SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                    .SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"

            End Select

            .Ativa()

        End With

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Erro_TBar

        Select Case button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            ' These buttons are accepted but do nothing on this form.
            Case "INCLUI", "EDITA", "EXCLUI"

            Case "SALVA"

                If Not CR_f76ChecaUsrPriv(T_Priv.TrImpProc, CRSegMgr80.crEnumPrivilegios.TR_MODIFICA, 0) Then

                    Exit Sub

                End If

                ' View mode holds no changes to save.
                If lfModoEdicao = 0 Then
                    Exit Sub
                End If

                If Trim(txCodCurso.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    cmdPlst(0).SetFocus()

                    Exit Sub
                End If

                If Trim(txCodEvento.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    cmdPlst(1).SetFocus()

                    Exit Sub
                End If

                ' The registration must be numeric and nonzero; "0" and "abc" are both rejected.
                If Not VBLibrary.VB6Methods.IsNumeric6(txMatr.Text) Or Val(Trim(txMatr.Text)) = 0 Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txMatr.SetFocus()

                    Exit Sub
                End If

                ' A registration that was typed or edited leaves llCodPess at 0 or -1, so the
                ' person is looked up again here; when P_InsNumMatr is 1 the branch is passed as
                ' 0.
                If llCodPess <= 0 Then
                    llCodPess = oModObj.CR_fGetMatrOuPessoa(CdEmp, If(P_InsNumMatr = 1, 0, liFilial), lsCdAgrMat, 0, txMatr.Text, 3, 2)
                    If llCodPess = -1 Then
                        oErr.CR_Msg(45, 16, "Crítica")
                        lblNomeCol.Caption = ""
                        txMatr.SetFocus()
                        Exit Sub
                    End If
                End If

                Me.MousePointer = MousePointerConstants.vbHourglass

                With oImpPart
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCodEvento.Text
                    .CodPessoa = llCodPess

                    ' The shared key is updated with the saved values so that sMostraTela(3)
                    ' reloads the record just written.
                    T_ippCodCurso = txCodCurso.Text
                    T_ippCodEvento = txCodEvento.Text
                    T_ippCodPessoa = llCodPess

                    ' The list position is stored as the situation code, because Form_Load adds
                    ' the entries in code order 0 to 3.
                    .Situacao = cbSituacao.ListIndex


                    .BuscaChave()


                    ' Mode 1 inserts and mode 2 updates. A Retorno above 2 is shown as a message
                    ' number, 0 redisplays the record in view mode, and 1 or 2 leave the form
                    ' unchanged with no message.
                    .Salva(lfModoEdicao)


                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    End If

                    If .Retorno = 0 Then
                        sMostraTela(3)
                    End If

                End With

				
			Case "CANCELA" 
				
				' Mode is set to 0 before unloading so Form_QueryUnload does not ask to save the
				' discarded new record.
				If lfModoEdicao = 1 Then 
					lfModoEdicao = 0
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
				Else
					CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_SALVA, crEnumTBBotaoStatus.DESABILITADO)
					CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_CANCELA, crEnumTBBotaoStatus.DESABILITADO)
					' Reloads the stored record over the user's edits; mode is reset afterwards
					' because sMostraTela(0) does not change it.
					sMostraTela(0)
					lfModoEdicao = 0
				End If
				
		End Select
		
Fim_TBar:
		Me.MousePointer = MousePointerConstants.vbDefault
		Exit Sub
		
Erro_TBar: 
		
		' Every error is reported and then routed to Fim_TBar so the mouse pointer is restored.
		Dim liResult As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
		Resume Fim_TBar
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
		
		' Errors from this point on show a message and close the form.
		On Error GoTo Erro_Load
		
		CR_s76CenterForm(Me)
		
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0002200")

        With oImpPart
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        lblCurso.Caption = ""
        lblEvento.Caption = ""
        lblNomeCol.Caption = ""

        ' Set while the combos and fields are filled, so their handlers do not mark the new screen
        ' as edited; cleared at the end of the load.
        lfLoading = True
        lfloadingMsk(0) = True
        lfloadingMsk(1) = True

        oTRNObj.TRN_sCarregaEmpresas(cbEmpresa)

        oModObj.CR_sCarregaTpPess(cbTpPess, 2)

        
        ' Entry order must match the situation codes, because list positions are read and written
        ' as codes.
        cbSituacao.AddItem("0-Em Andamento")
        cbSituacao.AddItem("1-Concluído")
        cbSituacao.AddItem("2-Abandonado")
        cbSituacao.AddItem("3-Incompleto")

        ' Any value other than 1 opens the record named by the T_ipp* key in view mode.
        If T_ippModoAbre = 1 Then
            Me.Caption = "Inclui Movimento Importação"
            sMostraTela(1)
        Else
            Me.Caption = "Edita Movimento Importação"
            sMostraTela(0)
        End If

        lfLoading = False

        Exit Sub

Erro_Load:
        oErr.CR_TrataErros(Err.Number, Err.Description(), 0, "Abertura")
        VBLibrary.VB6Methods.Unload6(Me)

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' A Yes answer triggers the save and cancels the close, so the user stays on the form;
        ' after a successful save the mode is 0 and the next close does not prompt. A No answer
        ' closes without saving.
        If lfModoEdicao <> 0 Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.BT_SALVA)
                Cancel = True
                Exit Sub
            End If
        End If

    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
		Me.MousePointer = MousePointerConstants.vbHourglass
		
		Me.MousePointer = MousePointerConstants.vbDefault
		
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' A false Status means nothing was picked, so the fields are left untouched.
        If Not Status Then
            Me.MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice

            ' Setting the course text fires txCodCurso_Change, which marks the form as edited and
            ' enables the event picker.
            Case 0
                txCodCurso.Text = PL1.Retorno1
                lblCurso.Caption = PL1.Retorno2

            Case 1
                txCodEvento.Text = PL1.Retorno1
                lblEvento.Caption = PL1.Retorno2
            Case 2
                ' The person lookup has to run after this assignment, because txMatr_Change resets
                ' llCodPess to 0; a -1 result is caught again when saving.
                txMatr.Text = PL1.Retorno1
                lblNomeCol.Caption = PL1.Retorno2

                '-> Pesquisa código da pessoa

                llCodPess = oModObj.CR_fGetMatrOuPessoa(CdEmp, If(P_InsNumMatr = 1, 0, liFilial), lsCdAgrMat, 0, txMatr.Text, 3, 2)

        End Select

        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Whenever the course field is emptied, the event is cleared and its picker disabled, since
    ''' events are listed per course.
    ''' </summary>
    Private Sub txCodCurso_Change() Handles txCodCurso.Change

        If lfLoading Or lfTbVz Then
            Exit Sub
        End If

        If CBool(lfModoEdicao <> 1) Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_SALVA, crEnumTBBotaoStatus.LIBERADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_CANCELA, crEnumTBBotaoStatus.LIBERADO)
        End If

        If Trim(txCodCurso.Text) = "" Then
            cmdPlst(1).Enabled = False
            txCodEvento.Text = ""
        Else
            cmdPlst(1).Enabled = True
        End If

    End Sub

    Private Sub txCodEvento_Change() Handles txCodEvento.Change
        If lfLoading Or lfTbVz Then
            Exit Sub
        End If

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_SALVA, crEnumTBBotaoStatus.LIBERADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_CANCELA, crEnumTBBotaoStatus.LIBERADO)
        End If

    End Sub

    Private Sub txMatr_Change() Handles txMatr.Change

        If lfLoading Or lfTbVz Then
            Exit Sub
        End If

        ' Forces SALVA to resolve the person again from whatever registration is now typed.
        llCodPess = 0

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_SALVA, crEnumTBBotaoStatus.LIBERADO)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.BT_CANCELA, crEnumTBBotaoStatus.LIBERADO)
        End If

    End Sub

    ''' <summary>
    ''' Pressing Enter validates the typed registration, resolves the person with the same
    ''' parameters SALVA uses, and shows the name. A -1 result shows message 45 and keeps focus on
    ''' the field.
    ''' </summary>
    Private Sub txMatr_KeyPress(ByRef KeyAscii As Short) Handles txMatr.KeyPress

        '-> Verificação do ENTER
        If KeyAscii = System.Windows.Forms.Keys.Enter Then

            '-> Consiste matrícula para verificar se é numérica
            If Not oLib.CR_fValidaMatricula(txMatr.Text) Then
                txMatr.SetFocus()
                Exit Sub
            End If

            '-> Pesquisa código da pessoa
            llCodPess = oModObj.CR_fGetMatrOuPessoa(CdEmp, If(P_InsNumMatr = 1, 0, liFilial), lsCdAgrMat, 0, txMatr.Text, 3, 2)

            If llCodPess = -1 Then

                Me.MousePointer = MousePointerConstants.vbDefault
                oErr.CR_Msg(45, 16, "Crítica")
                lblNomeCol.Caption = ""

                txMatr.SetFocus()
                Exit Sub

            Else

                '-> pesquisa e retorna nome do integrante
                lblNomeCol.Caption = oModObj.CR_fGetNomePessoa(llCodPess)

            End If

        End If

    End Sub

End Class
