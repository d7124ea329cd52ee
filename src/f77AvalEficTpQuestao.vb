' Maintains evaluation question types and, for types answered with the first response option,
' their ordered column titles. A tree lists the types read through oTpQ under one root. Clicking a
' type fills the edit frame, loads its titles into List1 through oTit and selects the response
' option kept in the node's Tag. The toolbar handler includes, saves and deletes types. The three
' title buttons change titles and then write the new List1 count back as the type's column count.
' lfLoading and lfLoadTit mute change events while the code fills fields itself, so those fills
' don't mark the screen as changed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class f77AvalEficTpQuestao
    Inherits VBLibrary.VB6Form

    Dim oTpQ As New o77AvalEficTipoQuestao
    Dim oTit As New o77AvalEficTituloColuna
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Type save mode passed to oTpQ.Salva: 1 after Include, 2 once a type node is clicked, 0 after
    ''' Cancel.
    ''' </summary>
    Dim lfModoEdicao As Short
    ''' <summary>
    ''' lfLoading stops txDenom_Change and optResp_Click from turning on Save/Cancel. lfLoadTit
    ''' stops txTitulo_Change from enabling the title save button.
    ''' </summary>
    Dim lfLoading, lfLoadTit As Boolean
    ''' <summary>
    ''' Title save mode passed to oTit.Salva: 1 after the include-title button, 2 after a list pick,
    ''' 0 after a successful save.
    ''' </summary>
    Dim lfEditTit As Short
    ''' <summary>
    ''' Built in InitializeComponents from {optResp_001, optResp_000}, so index 0 is optResp_001 and
    ''' index 1 is optResp_000.
    ''' </summary>
    Public optResp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optResp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optResp_001, optResp_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Resets the type fields and titles under lfLoading, so clearing txDenom doesn't turn on
    ''' Save/Cancel.
    ''' </summary>
    Private Sub sSetTela()
        lfLoading = True
        txTipo.Text = ""
        txDenom.Text = ""
        sLimpaTitulo()
        frEdicao.Enabled = False
        frEdicao.Caption = "<<não selecionado>>"
        lfLoading = False
    End Sub

    Private Sub cmdExcTit_Click() Handles cmdExcTit.Click
        Dim lswork As String = ""
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEXCLUIR, 0) = False Then Exit Sub
        ' Refuses deletion when any question still uses this type. The same check guards deleting
        ' the whole type.
        lswork = "SELECT eqsTipoQuestao FROM TRN_AVALEFIC_QUESTAO"
        lswork = lswork & " WHERE eqsTipoQuestao=" & Val(txTipo.Text)
        If oModObj.CR_fNaoPodeExcluir(lswork, "Cad. de Questões") <> 0 Then Exit Sub
        With oTit
            .TipoQuestao = CShort(txTipo.Text)
            ' ItemData holds the title's NroOrdem. The button is only enabled by List1_Click, so a
            ' list item is selected here.
            .NroOrdem = CShort(List1.ItemData(List1.ListIndex))
            .Exclui(1)
            If .Retorno = 0 Then
                oAudit.CR_Registra("Tipos de Questões/Título Coluna/Exclui: " & txTipo.Text & " - " & List1.ItemData(List1.ListIndex))
                ' Reload before counting, so ListCount is the number of remaining titles: three
                ' titles, one deleted, stores 2 columns.
                sCarregaTitulos()
                oTpQ.AtualizaNroColunas(CShort(txTipo.Text), CShort(List1.ListCount))
            End If
            ' Disabled whatever Exclui returned, so another delete needs a new list pick.
            cmdExcTit.Enabled = False
        End With
    End Sub

    Private Sub cmdIncTit_Click() Handles cmdIncTit.Click
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivINCLUIR, 0) = False Then Exit Sub
        ' Offers the next order number and sets insert mode for the following title save.
        txOrdem.Text = CStr(oTit.ProximoRegistro)
        lfEditTit = 1
        txTitulo.SetFocus()
    End Sub

    ''' <summary>
    ''' Lists the current type's titles in List1 with each NroOrdem in ItemData. It reads MontaSet
    ''' then LeProximo until Retorno is nonzero, and needs txTipo to hold a number.
    ''' </summary>
    Private Sub sCarregaTitulos()
        lfLoadTit = True
        List1.Clear()
        txOrdem.Text = ""
        txTitulo.Text = ""
        With oTit
            .TipoQuestao = CShort(txTipo.Text)
            .OrdemSet = 0
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                List1.AddItem(.TituloColuna, -1)
                List1.ItemData(List1.NewIndex) = .NroOrdem
                .LeProximo()
            Loop
        End With
        lfLoadTit = False
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch: one "Root" node plus a child for each record oTpQ returns,
    ''' reading until Retorno is nonzero.
    ''' </summary>
    Private Sub sCarregaTipos()
        On Error GoTo Trata_Erro
        Dim NODEX As VBLibrary.VB6Node
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With TWTipos
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1
            NODEX = .Nodes.Add(Nothing, 2, "Root", "Tipos Existentes", 0, 0)
            NODEX.Image = 24
            NODEX.Expanded = True
        End With
        With oTpQ
            .OrdemSet = 0
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' Text is "number - denomination", which TWTipos_NodeClick splits at the first
                ' hyphen. The Tag keeps TipoResposta, later used as the optResp index.
                NODEX = TWTipos.Nodes.Add("Root", 4, "F" & CStr(.TipoQuestao), CStr(.TipoQuestao) & " - " & .Denominacao, 0, 0)
                NODEX.Tag = .TipoResposta
                NODEX.Image = 17
                NODEX.Expanded = True
                .LeProximo()
            Loop
        End With
        ' Nodes is 1-based and the root was added first, so Nodes(2) is the first type when one
        ' exists.
        If TWTipos.Nodes.Count > 1 Then TWTipos.SelectedItem = TWTipos.Nodes(2)
        TWTipos.SetFocus()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        ' When the error handler returns 5, execution resumes after the failing statement. Any
        ' other result restores the cursor and leaves.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdSalvaTit_Click() Handles cmdSalvaTit.Click
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivINCLUIR, 0) = False Then Exit Sub
        If Not VBLibrary.VB6Methods.IsNumeric6(txOrdem.Text) Then
            oErr.CR_Msg(168, 16, "Inclusão de Título")
            txOrdem.SetFocus()
            Exit Sub
        End If
        ' "N/R" is refused in any letter case, since the title is stored upper-cased.
        If UCase(txTitulo.Text) = "N/R" Then
            oErr.CR_Msg(542, 16, "Inclusão de Título")
            txTitulo.SetFocus()
            Exit Sub
        End If
        With oTit
            .TipoQuestao = CShort(txTipo.Text)
            .NroOrdem = CShort(txOrdem.Text)
            .TituloColuna = UCase(txTitulo.Text)
            Dim fNaoEncontrado As Short = CShort(.BuscaChave())
            .Salva(lfEditTit)
            ' Only Retorno above 2 is shown as an error. Lower values refresh the list, return to
            ' mode 0 and update the column count.
            Select Case .Retorno
                Case Is > 2
                    oErr.CR_Msg(.Retorno, 16, "Salva")
                Case Else
                    oAudit.CR_Registra("Tipos de Questões/Título Coluna/" + If(lfEditTit = 1, "Inclui", "Edita") + "/" + "Tipo: " + txTipo.Text + "-" + txOrdem.Text)
                    sCarregaTitulos()
                    lfEditTit = 0
                    oTpQ.AtualizaNroColunas(CShort(txTipo.Text), CShort(List1.ListCount))
            End Select
        End With
        ' Disabled in every outcome. txTitulo_Change turns it back on at the next edit.
        cmdSalvaTit.Enabled = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo trata_erro
        Dim lsWork As String = ""
        Dim iMsg As Short

        ' Keys come from the toolbar buttons. "EDITA" does nothing, since clicking a node already
        ' enters edit mode.
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivINCLUIR, 0) = False Then Exit Sub
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                ' A new type gets the next number from oTpQ, and txTipo stays editable so it can
                ' be changed before saving.
                txTipo.Text = CStr(oTpQ.ProximoRegistro)
                txTipo.Enabled = True
                txTitulo.Text = ""
                txDenom.Text = ""
                ' The handler is called directly so the title frame follows option 0 and, with
                ' lfLoading off, Save/Cancel turn on.
                optResp(0).Value = True
                optResp_Click(0)
                ' Clears titles left over from a previously selected type.
                sLimpaTitulo()
                txDenom.SetFocus()
                lfModoEdicao = 1
            Case "EDITA"
            Case "SALVA"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivINCLUIR, 0) = False Then Exit Sub
                If Not VBLibrary.VB6Methods.IsNumeric6(txTipo.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    txTipo.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenom.Text) = "" Then
                    oErr.CR_Msg(14, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                With oTpQ
                    .TipoQuestao = CShort(txTipo.Text)
                    .Denominacao = txDenom.Text
                    ' Option 0 stores 0 and option 1 stores 1. sCarregaTipos puts this value in
                    ' the node Tag to reselect the option.
                    .TipoResposta = CShort(If(optResp(0).Value, 0, 1))
                    .NroColunas = .TotalColunas
                    Dim fNaoEncontrado As Short = CShort(.BuscaChave())
                    .Salva(lfModoEdicao)
                    ' Codes above 2 show a message and stop. A code of 1 or 2 skips both the audit
                    ' and the refresh and only restores the cursor.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        Exit Sub
                    End If
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Tipos de Questões" + "/" + If(lfModoEdicao = 1, "Inclui", "Edita") + "/" + "Tipo: " + txTipo.Text)
                        ' Types saved with option 1 have the title frame disabled, so
                        ' oTit.Exclui(0) is called with only the type set.
                        If optResp(1).Value Then
                            With oTit
                                .TipoQuestao = CShort(txTipo.Text)
                                .Exclui(0)
                            End With
                        End If
                        sCarregaTipos()
                        ' A programmatic Cancel resets the toolbar and the edit frame after the
                        ' tree reload.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoCancela)
                    End If
                End With
            Case "EXCLUI"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEXCLUIR, 0) = False Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                lsWork = "SELECT eqsTipoQuestao FROM TRN_AVALEFIC_QUESTAO"
                lsWork = lsWork & " WHERE eqsTipoQuestao=" & Val(txTipo.Text)
                ' Every early exit jumps to smb000 so the hourglass set above is restored.
                If oModObj.CR_fNaoPodeExcluir(lsWork, "Cad. de Questões") <> 0 Then GoTo smb000
                iMsg = oErr.CR_Msg(12, 292, "Confirmação")
                ' 6 is the Yes result of the message box.
                If iMsg <> 6 Then GoTo smb000
                With oTpQ
                    .TipoQuestao = CShort(txTipo.Text)
                    .Exclui()
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Tipos de Questões/Exclui: " & txTipo.Text)
                        sCarregaTipos()
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoCancela)
                    End If
                End With
            ' After Cancel only Include stays active, matching a click on the root node.
            Case "CANCELA"
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBDesativado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBDesativado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBDesativado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoEdita, CRToolBar80.crEnumTBBotaoStatus.crTBBDesativado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoInclui, CRToolBar80.crEnumTBBotaoStatus.crTBBAtivado)
                sSetTela()
                lfModoEdicao = 0
        End Select
smb000:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Any runtime error in the handler is shown and then resumes at smb000, which resets the cursor.
trata_erro:
        iMsg = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume smb000
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 45
        Me.Left = 45
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")
        ' Privilege indicator checked by every include, save and delete on this form.
        lsUsrPrivInd = T_TRN.T_Priv.AvalEficQst
        With oTpQ
            ' Both data objects get the same connection and database class before the first tree
            ' load reads through oTpQ.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oTit
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        sCarregaTipos()
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' With unsaved changes, Yes triggers Save and cancels the unload so the form stays open.
        ' No lets it close without saving.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotaoSalva) = True Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoSalva)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    Private Sub List1_Click() Handles List1.Click
        If List1.ListCount > 0 Then
            cmdExcTit.Enabled = True
            ' The selected title moves into the edit fields, and lfEditTit 2 makes the next title
            ' save an update.
            txOrdem.Text = CStr(List1.ItemData(List1.ListIndex))
            lfLoading = True
            txTitulo.Text = List1.Text
            lfEditTit = 2
            lfLoading = False
        End If
    End Sub

    ''' <summary>
    ''' Option 0 enables the title frame. Otherwise the frame is disabled and cleared. Errors are
    ''' ignored, so a SetFocus on a control that can't take focus doesn't stop the handler. While
    ''' lfLoading is set, as during a node click, Save/Cancel stay unchanged.
    ''' </summary>
    Private Sub optResp_Click(ByRef Index As Short)
        On Error Resume Next
        If optResp(0).Value = True Then
            frTitulo.Enabled = True
            cmdIncTit.Enabled = True
            txOrdem.SetFocus()
        Else
            frTitulo.Enabled = False
            sLimpaTitulo()
        End If
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBAtivado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBAtivado)
    End Sub

    ''' <summary>
    ''' Empties the title fields and list and disables all three title buttons until a response
    ''' option or list pick enables them again.
    ''' </summary>
    Private Sub sLimpaTitulo()
        txOrdem.Text = ""
        txTitulo.Text = ""
        List1.Clear()
        cmdIncTit.Enabled = False
        cmdSalvaTit.Enabled = False
        cmdExcTit.Enabled = False
    End Sub

    ''' <summary>
    ''' The root node resets the screen and leaves only Include active. A type node loads that type
    ''' for editing with Save off until something changes.
    ''' </summary>
    Private Sub TWTipos_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWTipos.NodeClick
        If Node.Parent Is Nothing Then
            sSetTela()
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBDesativado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBDesativado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBDesativado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoEdita, CRToolBar80.crEnumTBBotaoStatus.crTBBDesativado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoInclui, CRToolBar80.crEnumTBBotaoStatus.crTBBAtivado)
        Else
            lfLoading = True
            lfModoEdicao = 2
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBDesativado)
            ' "12 - Name" gives txTipo "12" and txDenom "Name". A hyphen inside the denomination
            ' stays in txDenom because only the first one splits.
            txTipo.Text = Trim(VB.Left(Node.Text, InStr(Node.Text, "-") - 1))
            txDenom.Text = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))
            txTipo.Enabled = False
            ' Must follow the txTipo assignment, since sCarregaTitulos reads the type number from
            ' it.
            sCarregaTitulos()
            optResp(Node.Tag).Value = True
            optResp_Click(CShort(Node.Tag))
            frEdicao.Enabled = True
            frEdicao.Caption = "Edita"
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBAtivado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoEdita, CRToolBar80.crEnumTBBotaoStatus.crTBBAtivado)
            lfLoading = False
        End If
    End Sub

    ''' <summary>
    ''' Marks the type as changed only for user edits, not for fills under lfLoading.
    ''' </summary>
    Private Sub txDenom_Change() Handles txDenom.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBAtivado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotaoCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBAtivado)
    End Sub

    Private Sub txTitulo_Change() Handles txTitulo.Change
        ' Typing a title enables its save button unless sCarregaTitulos is filling the fields.
        If lfLoadTit = True Then Exit Sub
        cmdSalvaTit.Enabled = True
    End Sub
End Class
