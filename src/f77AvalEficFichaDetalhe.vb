' Shows the questions attached to one evaluation sheet in a tree grouped by group code, and lets
' the user add, re-order or delete a sheet question. Form_Load points the shared data object
' oFARDet at the login connection and calls sCarregaQuestoes, which rebuilds the tree from
' oFARDet's record set. Clicking a question node loads its order and code into the edit fields in
' mode 2, while the Include button selects mode 1 and opens the pick list PL1, whose Change event
' fills the fields. Save validates the fields, writes through oFARDet with the current mode,
' audits and reloads the tree. The lfLoading flag is raised while code fills the fields so that
' txOrdem_Change does not enable Save.
Option Strict Off
Option Explicit On
Imports VBLibrary
Friend Class f77AvalEficFichaDetalhe
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Shared by loading, saving and deleting; each caller sets its key properties first and then
    ''' reads Retorno, where 0 is treated as success.
    ''' </summary>
    Private oFARDet As New o77AvalEficFichaDetalhe
	''' <summary>
	''' Filled in Form_Load from T_TRN.T_Priv.AvalEficQst and passed to every privilege check on the
	''' toolbar.
	''' </summary>
	Dim lsUsrPrivInd As String = ""
	''' <summary>
	''' 0 means no mode (set by sLimpaTela), 1 means inclusion from the Include button and 2 means
	''' edit from a question node click; it is passed to Salva and picks the audit wording.
	''' </summary>
	Dim liModoEdicao As Short
	''' <summary>
	''' True while code writes the edit fields, so txOrdem_Change can tell a user edit from a
	''' programmatic one.
	''' </summary>
	Dim lfLoading As Boolean
	
    ''' <summary>
    ''' Opens a three-column pick list over the question table; the choice comes back through
    ''' PL1_Change, which also restores the pointer set to hourglass here.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        Dim lsSql As String = "TRN_AVALEFIC_QUESTAO"
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.plCHAVE2
        PL1.Titulo = "Questões da Entrevista"
        PL1.Campo1 = "eqsCodGrupo"
        PL1.Campo2 = "eqsCodQuestao"
        PL1.Campo3 = "eqsTexto"
        PL1.TituloCol1 = "Grupo"
        PL1.TituloCol2 = "Questão"
        PL1.TituloCol3 = "Texto"
        PL1.Sql = lsSql
        PL1.SqlOrdCod = "ORDER BY eqsCodGrupo,eqsCodQuestao ASC"
        PL1.SqlOrdAlfa = "ORDER BY eqsCodGrupo,eqsTexto ASC"
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Errors anywhere in the dispatch jump to TrataErro, which shows the error and resumes at Sair
    ''' so the pointer is always reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.pINCLUI, 0) Then
                    Exit Sub
                End If
                ' sLimpaTela sets the mode to 0 and disables the frame, so the mode and frame must
                ' be set after this call.
                sLimpaTela()
                liModoEdicao = 1
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                cmdPlist.Enabled = True
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btEDITA, CRToolBar80.crEnumTBBotaoStatus.btDISABLED)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btINCLUI, CRToolBar80.crEnumTBBotaoStatus.btDISABLED)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btSALVA, CRToolBar80.crEnumTBBotaoStatus.btENABLED)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btCANCELA, CRToolBar80.crEnumTBBotaoStatus.btENABLED)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btEXCLUI, CRToolBar80.crEnumTBBotaoStatus.btDISABLED)
                cmdPlist.SetFocus()

            Case "EDITA"

            Case "SALVA"
                Dim liRetorno As Short
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.pINCLUI, 0) Then
                    Exit Sub
                End If
                ' An empty code means no question was picked, so focus returns to the pick-list
                ' button.
                If Trim(txCodQuestao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(152, vbCritical, "Crítica")
                    cmdPlist.SetFocus()
                    Exit Sub
                End If
                ' The numeric check comes first so that CShort below never receives text; the
                ' order must then lie in 1..99, e.g. "0" or "100" both give message 512.
                If Not VB6Methods.IsNumeric6(txOrdem.Text) Then
                    CR77Lib.oErr.CR_Msg(512, vbCritical, "Crítica")
                    txOrdem.SetFocus()
                    Exit Sub
                End If
                If CShort(txOrdem.Text) < 1 Or CShort(txOrdem.Text) > 99 Then
                    CR77Lib.oErr.CR_Msg(512, vbCritical, "Crítica")
                    txOrdem.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oFARDet
                    ' The record key is the sheet from T_TRN.S_edlCodFicha plus question and
                    ' order; BuscaChave runs before Salva, which receives the mode.
                    .CodFicha = T_TRN.S_edlCodFicha
                    .CodQuestao = CShort(txCodQuestao.Text)
                    .OrdemQuestao = CShort(txOrdem.Text)
                    liRetorno = .BuscaChave
                    .Salva(liModoEdicao)
                End With
                ' A Retorno above 2 is shown as a message number; 0 audits, resets the screen and
                ' reloads the tree; 1 and 2 lead to neither.
                If oFARDet.Retorno > 2 Then
                    CR77Lib.oErr.CR_Msg((oFARDet.Retorno), vbCritical, "Inclusão")
                ElseIf oFARDet.Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Ficha Entrevista de Admissão/Detalhe/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Ficha/Questão : " & T_TRN.S_edlCodFicha & "-" & txCodQuestao.Text)
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btCANCELA)
                    sCarregaQuestoes()
                End If

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.pEXCLUI, 0) Then
                    Exit Sub
                End If
                ' Anything but Yes leaves through Exit Select to Sair, which restores the pointer.
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                    Exit Select
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oFARDet
                    .CodFicha = T_TRN.S_edlCodFicha
                    ' The deletion key is sheet and question only; the order field is not passed.
                    .CodQuestao = CShort(txCodQuestao.Text)
                    .Exclui(CR77Lib.P_EmpCurso)
                End With
                ' After a successful delete, the tree is rebuilt and Edit is disabled, since the
                ' selected question no longer exists.
                If oFARDet.Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Ficha Entrevista de Admissão/Detalhe/Exclusao/Ficha/Questão : " & T_TRN.S_edlCodFicha & "-" & txCodQuestao.Text)
                    sCarregaQuestoes()
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btEDITA, CRToolBar80.crEnumTBBotaoStatus.btDISABLED)
                End If

            ' Clears the fields and leaves only Include available until a node is clicked or
            ' Include is used.
            Case "CANCELA"
                sLimpaTela()
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btINCLUI, CRToolBar80.crEnumTBBotaoStatus.btENABLED)

        End Select
Sair:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume Sair

    End Sub
	
	
	''' <summary>
	''' The data object must receive its connection and database class before sCarregaQuestoes calls
	''' MontaSet.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
		Icon = CR77LibView.FMDI.Icon

        ' Centres the form on the main window, e.g. a main height of 9000 and a form height of
        ' 3000 give Top = 3000.
        Top = (CR77LibView.FMDI.Height - Me.Height) / 2
        Left = (CR77LibView.FMDI.Width - Me.Width) / 2

		' Sets the status-bar width from the form width: a width of 9000 gives 9000 / 15 - 1 =
		' 599.
		stBar_Control.Width = CInt(Me.Width / 15 - 1)
		
		CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
		CRTBAR1.CR_SetBarra("1222200")
		lsUsrPrivInd = T_TRN.T_Priv.AvalEficQst
		
		stBar.Panels(1).Text = T_TRN.S_edlCodFicha
		stBar.Panels(2).Text = T_TRN.S_edlDenomFicha
		
        With oFARDet
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        lblTexto.Caption = ""
        sCarregaQuestoes()

	End Sub
	
	''' <summary>
	''' Clears the tree, adds a root node, then walks the whole record set of the current sheet. It
	''' adds a group node each time CodGrupo changes and puts a question node under the latest
	''' group. Groups are detected only on change, so a group that came back after another group
	''' would be added again with the same key.
	''' </summary>
	Private Sub sCarregaQuestoes()
		Dim oAux As VBLibrary.VB6Node
		Dim lsGrupo As String
		Dim lsIndiceKea As String
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		lsGrupo = ""
		lsIndiceKea = ""
		
		
		With Me.TWFicha
			.Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.vb6ManualEdit
			.ImageList = MDITrein.ImageList1
			
			' The key "Root" is the parent of every group node, and TWFicha_NodeClick treats this
			' parentless node as "nothing selected".
			oAux = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Questões da Ficha", 0, 0)
			oAux.Image = 12
			oAux.Expanded = True
		End With

		With oFARDet
			.CodFicha = T_TRN.S_edlCodFicha
			.TotalSet = True
			.MontaSet()
		End With
		
		lsGrupo = ""
		' MontaSet and each LeProximo leave Retorno at 0 while a record is current; any other
		' value ends the loop.
		Do While oFARDet.Retorno = 0
			If lsGrupo <> oFARDet.CodGrupo Then
				' The leading "G" lets TWFicha_NodeClick tell group nodes from question nodes,
				' whose keys start with "Q".
				lsIndiceKea = "G" & oFARDet.CodGrupo
				
				oAux = Me.TWFicha.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, lsIndiceKea, oFARDet.CodGrupo & " - " & CR77Lib.oModObj.CR_fGetNomeGrupoQuestaoAvalEfic(oFARDet.CodGrupo), 0, 0)
				'UPGRADE_WARNING: Couldn't resolve default property of object oAux.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				oAux.Tag = oFARDet.CodGrupo
				oAux.Image = 17
				oAux.Expanded = True
				lsGrupo = oFARDet.CodGrupo
			End If
			
			' Key and tag both combine question and order. For question 12 with order 3, the key
			' is "Q12@3" and the tag is "3@12". TWFicha_NodeClick splits the tag at "@", so the tag
			' must keep the form order@question.
			oAux = Me.TWFicha.Nodes.Add(lsIndiceKea, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "Q" & CStr(oFARDet.CodQuestao) & "@" & CStr(oFARDet.OrdemQuestao), CStr(oFARDet.CodQuestao) & " - " & oFARDet.texto & oFARDet.texto1, 0, 0)
			'UPGRADE_WARNING: Couldn't resolve default property of object oAux.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			oAux.Tag = CStr(oFARDet.OrdemQuestao) & "@" & CStr(oFARDet.CodQuestao)
			oAux.Image = 11
			oAux.Expanded = True
			oFARDet.LeProximo()
		Loop 
		
		' Count above 1 means more than the root exists; Item(2) is the node added right after the
		' root, the first group.
		If Me.TWFicha.Nodes.Count > 1 Then
			'UPGRADE_WARNING: Couldn't resolve default property of object Me.TWFicha.SelectedItem. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Me.TWFicha.SelectedItem = Me.TWFicha.Nodes.Item(2)
		End If
		Me.TWFicha.SetFocus()
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
' A result of 5 from CR_TrataErros resumes at the statement after the failing one; any other
' result ends the routine.
TrataErro: 
		Dim lMsg As Short
		lMsg = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
		If lMsg = 5 Then
			Resume Next
		End If
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
	End Sub

    ''' <summary>
    ''' On a confirmed pick, the order defaults to 1. Because lfLoading is false here, writing
    ''' txOrdem fires txOrdem_Change, which enables Save and Cancel.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = True Then
            txCodQuestao.Text = CStr(PL1.Retorno2)
            txOrdem.Text = CStr(1)
            lblTexto.Caption = CStr(PL1.Retorno3)
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' The hourglass set in cmdPlist_Click is reset here as well as in PL1_Change, so a failed pick
    ''' list does not leave it on.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Root and group nodes just clear the form. A question node enters edit mode with the
    ''' pick-list button disabled, so only the order can be changed, and Save waits for the user to
    ''' type in txOrdem.
    ''' </summary>
    Private Sub TWFicha_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWFicha.NodeClick
        If Node.Parent Is Nothing Then
            sLimpaTela()
            Exit Sub
        Else
            If Microsoft.VisualBasic.Left(Node.Key, 1) = "G" Then
                sLimpaTela()
                Exit Sub
            End If
        End If

        liModoEdicao = 2
        frEdicao.Enabled = True
        frEdicao.Caption = "Edição"

        cmdPlist.Enabled = False

        lfLoading = True
        ' The tag has the form order@question, so "3@12" gives order "3" and question "12".
        txOrdem.Text = Microsoft.VisualBasic.Left(Node.Tag, InStr(Node.Tag, "@") - 1)
        txCodQuestao.Text = Microsoft.VisualBasic.Mid(Node.Tag, InStr(Node.Tag, "@") + 1)
        ' The node text is "question - text", so everything after the first hyphen, trimmed,
        ' becomes the label, e.g. "12 - Motivação" gives "Motivação".
        lblTexto.Caption = Trim(Microsoft.VisualBasic.Mid(Node.Text, InStr(Node.Text, "-") + 1))

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btEDITA, CRToolBar80.crEnumTBBotaoStatus.btENABLED)
        lfLoading = False
    End Sub
	
	''' <summary>
	''' lfLoading is raised because clearing txOrdem fires its Change event, which would otherwise
	''' re-enable Save and Cancel that are disabled just below.
	''' </summary>
	Private Sub sLimpaTela()
		
		lfLoading = True
		
		txCodQuestao.Text = ""
		txOrdem.Text = ""
		lblTexto.Caption = ""

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btSALVA, CRToolBar80.crEnumTBBotaoStatus.btDISABLED)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btCANCELA, CRToolBar80.crEnumTBBotaoStatus.btDISABLED)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btEDITA, CRToolBar80.crEnumTBBotaoStatus.btDISABLED)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btEXCLUI, CRToolBar80.crEnumTBBotaoStatus.btDISABLED)

        frEdicao.Caption = "<<>>"
        frEdicao.Enabled = False

        liModoEdicao = 0 '0 - nenhum modo
        lfLoading = False
	
    End Sub

    Private Sub txOrdem_Change() Handles txOrdem.Change
        'Habilita o botão de salva apenas quando o usuário digita um dado
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btSALVA, CRToolBar80.crEnumTBBotaoStatus.btENABLED)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btCANCELA, CRToolBar80.crEnumTBBotaoStatus.btENABLED)
        End If
    End Sub

End Class
