' Maintains habilidade records: it lists them in a tree grouped by grupo fator, loads a record
' into the edit frame when a leaf is clicked, and includes, edits, deletes and saves through one
' shared o76Habilidade object. Toolbar clicks drive the work in CRTBAR1_Clicado. After a
' successful save or delete, that handler simulates a Cancela click, which clears the frame with
' sMostraTela(2) and rebuilds the tree. The picklist PL1 is opened by cmdPLst_Click and answers
' through PL1_Change. lfModoEdicao carries the include mode to Salva, and lfLoading keeps fields
' filled by code from changing the toolbar.
Imports VBLibrary

Friend Class f76Habilidades
    Inherits VB6Form

    Private lfCancela As Short
    ''' <summary>
    ''' Set to 1 by sMostraTela(1) for inclusion and to 0 by Cancela and sMostraTela(2).
    ''' sMostraTela(0) leaves it unchanged, so an edit after a cancel saves with 0.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' True while code fills the edit fields, so txCodNivel_Change and txDenom_Change leave the
    ''' toolbar alone.
    ''' </summary>
    Private lfLoading As Boolean

    ''' <summary>
    ''' Filled in Form_Load and passed to every privilege check in CRTBAR1_Clicado.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    ''' <summary>
    ''' A single object serves listing, loading one record, saving and deleting, so each caller sets
    ''' CodAssunto, CodDetAssunto or TotalSet before using it. BD and TipoBanco are set once in
    ''' Form_Load.
    ''' </summary>
    Private oHabil As New o76Habilidade

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPLst_000, cmdPLst_001})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Configures the single picklist PL1 for the pressed button and opens it. Index is stored in
    ''' PL1.Indice, and PL1_Change branches on the same 0 or 1 to decide which fields to fill.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index

        ' Case 0 lists CAD_GRUPO_FATOR with separate code and name orderings; case 1 uses a
        ' generic value list titled Nível over NIVELCUR.
        Select Case Index
            Case 0
                With PL1
                    .Tipo = CRPLst80.crEnumTipoPickList.crpCaracteristica
                    .Campo1 = "CodGrupoFator"
                    .Campo2 = "DenominacaoGrupo"
                    .Sql = "CAD_GRUPO_FATOR"
                    .SqlOrdCod = "CodGrupoFator"
                    .SqlOrdAlfa = "DenominacaoGrupo"
                End With
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crpValorGeneric
                PL1.Titulo = "Nível"
                PL1.Sql = "NIVELCUR"
        End Select

        PL1.Ativa()

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Dispatches on button.Key. Paths that do not Exit Sub early end at Nivel_Sai, which restores
    ''' the pointer; errors show a message and resume there too. Privilege and validation exits
    ''' happen before the hourglass is set.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Nivel_Err

        Dim sSql2 As String
        sSql2 = ""

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                'Verifica privilégio do usuário
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crpPriv_Incluir, 0) = False Then Exit Sub

                sMostraTela(1)

                Me.CRTBAR1.CR_SetBarra("2222100")
                ' The tree is disabled during inclusion so a node click cannot load another record
                ' over the new fields.
                Me.TWHabil.Enabled = False

            Case "EDITA"
                Me.frHabilidades.Enabled = True
                ' Loads the record whose code is in txCodHabil; TWHabil_NodeClick puts it there
                ' before clicking Edita.
                Call sMostraTela(0)
                Me.CRTBAR1.CR_SetBarra("2212100")

            Case "EXCLUI"
                'Verifica privilégio do usuário
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crpPriv_Excluir, 0) = False Then Exit Sub

                'Prepara a query para a função
                sSql2 = "SELECT pcdCodHabilConhecimento FROM TRN_PLANOCAP_DETALHE"
                ' Quotes are doubled, so a code O'X becomes 'O''X' and cannot end the SQL literal
                ' early.
                sSql2 = sSql2 & " WHERE pcdCodHabilConhecimento='" & Replace(txCodHabil.Text, "'", "''") & "'"
                'Checa integridade referencial
                If CR77Lib.oModObj.CR_fNaoPodeExcluir(sSql2, "Cursos") Then Exit Sub

                ' Deletion goes on only if the user answers Yes.
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oHabil
                    .CodDetAssunto = txCodHabil.Text
                    .Exclui()

                    ' Only a Retorno of 0 is audited and followed by Cancela; otherwise the frame
                    ' keeps its contents.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Habilidades/Exclui/Cód.:" & txCodHabil.Text)
                        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "SALVA"
                'Verifica privilégio do usuário
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crpPriv_Incluir, 0) = False Then Exit Sub

                'Critica operação
                If Trim(Me.txCodHabil.Text) = "" Then
                    ' Trim makes a code of only spaces count as empty; focus returns to the field
                    ' so the user can fix it.
                    Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    Me.txCodHabil.SetFocus()
                    Exit Sub
                End If
                If Trim(Me.txDenom.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(401, 16, "Crítica")
                    Me.txDenom.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oHabil
                    .CodDetAssunto = txCodHabil.Text
                    .Denominacao = Me.txDenom.Text
                    .CodNivel = Me.txCodNivel.Text

                    ' Origem 1 marks a record with a grupo fator and 0 one without. sMostraTela
                    ' reads Origem to label the frame, and sMostraHabilidades files empty-group
                    ' records under Local.
                    If Me.txGrupoFator.Text <> "" Then
                        .Origem = 1
                    Else
                        .Origem = 0
                    End If

                    .CodGrupoFator = Me.txGrupoFator.Text
                    .DenominacaoGrupo = lblGrupofator.Caption

                    .Salva(lfModoEdicao) 'Salva

                    If .Retorno = 0 Then
                        ' The label is Inclui only when lfModoEdicao is 1, matching the mode
                        ' passed to Salva.
                        CR77Lib.oAudit.CR_Registra("Habilidades/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cód.:" & txCodHabil.Text)
                        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "CANCELA"
                Call sMostraTela(2)

                lfModoEdicao = 0

                ' Rebuilds the tree so a saved or deleted record shows at once.
                sMostraHabilidades()

                Me.CRTBAR1.CR_SetBarra("1222200")
                Me.TWHabil.Enabled = True

            Case "IMPRIME"
                'Verifica privilégio do usuário
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crpPriv_Imprimir, 0) = False Then Exit Sub
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        End Select

Nivel_Sai:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Nivel_Err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Nivel_Sai
    End Sub

    'Inicialização da Tela
    '
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.lsUsrPrivInd = T_TRN.T_Priv.CadHabilidade

        Me.Top = 45
        Me.Left = 45
        Me.CRTBAR1.CR_SetBarra("1222200")

        With oHabil
            ' The connection must be set before sMostraHabilidades runs its first query.
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        Call sMostraTela(2)
        Call sMostraHabilidades()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree as a root, one group node whenever CodGrupoFator differs from the previous
    ''' record, and one leaf per record. Records of a group must arrive together: a group that
    ''' reappeared later would add its key again, and the tree raises an error on a duplicate key,
    ''' ending in Nivel_Err. Afterwards Nodes(2), the first node after the root, is selected.
    ''' </summary>
    Private Sub sMostraHabilidades()

        On Error GoTo Nivel_Err
        Dim sAtualGrupoNv As String
        Dim sKEY As String
        Dim sRelKEY As String

        sAtualGrupoNv = ""
        sKEY = ""
        sRelKEY = ""

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With Me.TWHabil
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1

            With .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Habilidades Existentes", 0, 0)
                .Image = 24
                .Expanded = True
            End With
        End With

        With oHabil
            .CodAssunto = "HABILID"
            .TotalSet = True
            .MontaSet(0) 'Total SET

            ' A sentinel, so the first record opens a group unless its code equals this text.
            sAtualGrupoNv = "XXXXXXXXX"

            ' A nonzero Retorno from MontaSet or LeProximo ends the loop; an empty set leaves only
            ' the root.
            While .Retorno = 0

                ' The empty code is replaced before the comparison, so ungrouped records share the
                ' node %Local.
                If .CodGrupoFator = "" Then
                    .CodGrupoFator = "Local"
                    .DenominacaoGrupo = "Cadastrada via Módulo de Treinamento"
                End If

                If .CodGrupoFator <> sAtualGrupoNv Then
                    With Me.TWHabil.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "%" & oHabil.CodGrupoFator,
                        oHabil.CodGrupoFator & " - " & oHabil.DenominacaoGrupo, 0, 0)
                        ' The leading & marks a group node for TWHabil_NodeClick; leaf Tags hold
                        ' the bare record code.
                        .Tag = "&" & oHabil.CodGrupoFator
                        .Image = 8
                        .Expanded = True
                    End With
                    sAtualGrupoNv = .CodGrupoFator
                End If

                sKEY = "%" & .CodGrupoFator
                ' For group G1 and code H05, the parent key is %G1 and the leaf key is %G1*H05.
                sRelKEY = sKEY & "*" & .CodDetAssunto

                With Me.TWHabil.Nodes.Add(sKEY, MSComctlLib.TreeRelationshipConstants.tvwChild, sRelKEY,
                    oHabil.CodDetAssunto & " - " & oHabil.Denominacao, 0, 0)
                    .Tag = oHabil.CodDetAssunto
                    .Image = 17
                    .Expanded = True
                End With

                .LeProximo()
            End While

        End With

        'Configura o primeiro nó selecionado
        If Me.TWHabil.Nodes.Count > 1 Then Me.TWHabil.SelectedItem = Me.TWHabil.Nodes(2)

        Me.TWHabil.SetFocus()

Nivel_Sai:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Nivel_Err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Nivel_Sai
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' With Salva enabled, a Yes answer saves and cancels the unload, so the form stays open;
        ' No closes without saving.
        If Me.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalva) Then
            If (VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes) Then
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so the unload always completes.
        On Error Resume Next
        VB6Methods.Unload6(f76DisciplinaInstrutor)

        f76Disciplinas = Nothing
    End Sub

    ''' <summary>
    ''' pOper 1 clears the fields for inclusion, 2 clears and locks them, and any other value
    ''' (callers pass 0) loads the record for txCodHabil. The code field and the grupo picklist are
    ''' enabled only for inclusion, so an edited record keeps its key.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)

        On Error GoTo Nivel_Err
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1
                Me.lfModoEdicao = 1
                Me.frHabilidades.Enabled = True
                Me.frHabilidades.Caption = "<Inclusão>"
                Me.txGrupoFator.Text = ""
                Me.lblGrupofator.Caption = ""
                Me.txCodHabil.Text = ""
                Me.txDenom.Text = ""
                Me.txCodNivel.Text = ""
                Me.lblNivel.Caption = ""

                Me.cmdPLst(0).Enabled = True
                Me.txCodHabil.Enabled = True
                Me.cmdPLst(0).SetFocus()
            Case 2
                ' Raised while the fields are cleared, so their change events do not reset the
                ' toolbar.
                lfLoading = True
                Me.frHabilidades.Enabled = False
                Me.frHabilidades.Caption = "<>"
                Me.cmdPLst(0).Enabled = False
                Me.txCodHabil.Enabled = False
                Me.txGrupoFator.Text = ""
                Me.lblGrupofator.Caption = ""
                Me.txCodHabil.Text = ""
                Me.lblNivel.Caption = ""
                Me.txDenom.Text = ""
                Me.txCodNivel.Text = ""

                lfModoEdicao = 0
                lfLoading = False
            Case Else
                lfLoading = True
                Me.frHabilidades.Enabled = True
                Me.frHabilidades.Caption = "<Edição>"

                With oHabil
                    .CodAssunto = "HABILID"
                    .CodDetAssunto = txCodHabil.Text
                    .TotalSet = False
                    ' With TotalSet False, MontaSet fetches only the record for CodDetAssunto. If
                    ' Retorno is nonzero, the frame shows the Edição caption over the fields it
                    ' already had.
                    .MontaSet(0)

                    If .Retorno = 0 Then
                        Me.txGrupoFator.Text = .CodGrupoFator
                        Me.lblGrupofator.Caption = .DenominacaoGrupo
                        Me.txCodHabil.Text = .CodDetAssunto
                        Me.txDenom.Text = .Denominacao
                        Me.txCodNivel.Text = .CodNivel

                        ' The nível description is looked up by code in NIVELCUR.
                        Me.lblNivel.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("NIVELCUR", Me.txCodNivel.Text)

                        If .Origem = 0 Then
                            Me.frHabilidades.Caption = Me.frHabilidades.Caption & Space(30) & "*** Origem Local" & " - " & "Módulo de Treinamento"
                        Else
                            Me.frHabilidades.Caption = Me.frHabilidades.Caption & Space(30) & "*** Origem Cadastro de Competências"
                        End If

                        Me.cmdPLst(0).Enabled = False
                        Me.txCodHabil.Enabled = False

                        lfLoading = False
                    End If
                End With
        End Select

Nivel_Sai:
        ' Cleared on every exit, including errors and a failed lookup, so later typing still
        ' reaches the toolbar.
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Nivel_Err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Nivel_Sai
    End Sub

    ''' <summary>
    ''' A Status of False means nothing was chosen. For Indice 0 the whole record is cleared, since
    ''' code and denomination come from the grupo; for Indice 1 only nível is cleared.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then
            Select Case Indice
                Case 0
                    txGrupoFator.Text = ""
                    lblGrupofator.Caption = ""
                    txCodHabil.Text = ""
                    txDenom.Text = ""
                    txCodNivel.Text = ""
                    lblNivel.Caption = ""
                Case 1
                    txCodNivel.Text = ""
                    lblNivel.Caption = ""
            End Select

        Else
            Select Case Indice
                Case 0
                    txGrupoFator.Text = PL1.Retorno1
                    lblGrupofator.Caption = PL1.Retorno2
                    Me.frHabilidades.Caption = "<Inclusão>" & Space(30) & "*** Origem Cadastro de Competências"

                    ' The grupo chosen selects its fator in mode 1, which supplies code and
                    ' denomination. lfLoading is False here, so setting txDenom fires
                    ' txDenom_Change and updates the toolbar.
                    With T_TRN.oFator
                        .CR_ModoOperacao = 1
                        .CR_CodGrupoFator = Me.txGrupoFator.Text
                        Call .CR_Exibe()
                        txCodHabil.Text = .CR_CodFator
                        txDenom.Text = .CR_DenominacaoFator
                    End With

                Case 1
                    txCodNivel.Text = PL1.Retorno1
                    lblNivel.Caption = PL1.Retorno2
            End Select
        End If

        ' Ends the hourglass that cmdPLst_Click set before opening the picklist.
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist failures are reported, and the pointer is reset because Change may not follow.
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Root and group nodes (Tag starting with &amp;) trigger Cancela. A leaf copies its code into
    ''' txCodHabil and triggers Edita, which loads it through sMostraTela(0).
    ''' </summary>
    Private Sub TWHabil_NodeClick(ByVal Node As VB6Node) Handles TWHabil.NodeClick
        If Node.Parent Is Nothing Then
            Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
        Else
            If Microsoft.VisualBasic.Left(Node.Tag, 1) = "&" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Else
                txCodHabil.Text = Node.Tag
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEdita)
            End If
        End If
    End Sub

    Private Sub txCodNivel_Change() Handles txCodNivel.Change
        ' User edits change the toolbar state; fills made by code under lfLoading do not.
        If lfLoading = False Then Me.CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If lfLoading = False Then Me.CRTBAR1.CR_SetBarra("2221100")
    End Sub

End Class
