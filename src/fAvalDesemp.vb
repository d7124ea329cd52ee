''' <summary>
''' Shows evaluation results as a tree of people with one child node per evaluation date, and lets
''' the user add, change or delete the evaluation of the selected person. sCarregaPessoas rebuilds
''' the tree from oAvlDes, filtered by branch, the grouping from cbTpPess and the candidate option.
''' A node click stores the person code and date in llCodPessoa and ldDtAval, which sMostraTela and
''' the toolbar's save and delete actions then use. lfLoading marks fills done by the form itself so
''' change handlers neither reload nor enter edit mode, and lfModoEdicao carries the edit mode into
''' Salva.
''' </summary>
Friend Class fAvalDesemp
    Inherits VBLibrary.VB6Form
    '80301000

    Private oAvlDes As New o76AvalDesemp
    ''' <summary>
    ''' True while the form fills controls itself; the Change and Click handlers check it so those
    ''' fills do not reload the tree or switch into edit mode.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Grouping code returned by CR_fGetAgrupMatricula for the prefix of cbTpPess; stays empty when
    ''' the text has no hyphen, and is sent as the CodAgrupMatr filter.
    ''' </summary>
    Private lsCdAgrMat As String = ""
    Private lsTpPess As String = ""
    ''' <summary>
    ''' Person code taken from the Tag of the clicked person node, or of the parent of a clicked
    ''' date node.
    ''' </summary>
    Private llCodPessoa As Integer
    ''' <summary>
    ''' Evaluation date from a date node's Tag; together with llCodPessoa it selects the record to
    ''' show or delete.
    ''' </summary>
    Private ldDtAval As Object

    ''' <summary>
    ''' 0 when idle, 1 after Incluir, 2 after the user edits a shown evaluation; passed to Salva.
    ''' </summary>
    Private lfModoEdicao As Short

    ''' <summary>
    ''' Privilege key from T_Priv.AvalDesemp, checked before Incluir, Salva, Exclui and Imprime.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opCand = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCand_000, opCand_001})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Clears the tree and adds the root, then one node per person and, under it, one node per
    ''' evaluation date. A person node is added only when MCodPessoa differs from the previous row,
    ''' so rows for one person must arrive together. Example: person 15 with two dates gives key F15
    ''' and child keys F15 plus each date.
    ''' </summary>
    Private Sub sCarregaPessoas()

        Dim lTree As VBLibrary.VB6Node
        Dim lsChave As String = ""
        Dim lsTexto As String = ""
        Dim llCodPessoaTemp As Integer

        On Error GoTo TrataErro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With TWAval
            .Nodes.Clear() : .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2 : .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1
            lTree = .Nodes.Add(Nothing, 2, "Root", "Resultados de Aval. Desempenho", 0, 0)
            lTree.Image = 24 : lTree.Expanded = True
        End With

        ' With no branches loaded there is nothing to filter by, so only the root stays and CShort
        ' is never run on an empty branch text.
        If cbFilial.ListCount = 0 Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        With oAvlDes
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = CShort(cbFilial.Text)
            .CodAgrupMatr = lsCdAgrMat
            If opCand(0).Value Then
                .Candidato = 0
            Else
                .Candidato = 1
            End If
            .UltSituacao = "3"
            .TotalSet = True
            .MontaSet()
            llCodPessoaTemp = 0
            ' Reads rows until Retorno becomes nonzero; LeProximo advances to the next one.
            Do While .Retorno = 0
                If .MCodPessoa <> llCodPessoaTemp Then
                    lTree = TWAval.Nodes.Add("Root", 4, "F" & .MCodPessoa, .NroMatrExterno & " - " & .NomeExtenso, 0, 0)
                    lTree.Tag = .MCodPessoa : lTree.Image = 14 : lTree.Expanded = True
                    llCodPessoaTemp = .MCodPessoa
                End If
                ' A person without an evaluation still gets a node, just with no date children.
                If .DataAvaliacao <> "" Then
                    lsChave = "F" & .CodPessoa
                    lsTexto = lsChave & .DataAvaliacao
                    lTree = TWAval.Nodes.Add(lsChave, 4, lsTexto, "Data da Avaliação:" & .DataAvaliacao, 0, 0)
                    lTree.Tag = .DataAvaliacao : lTree.Image = 17 : lTree.Expanded = True
                End If
                .LeProximo(0)
            Loop
        End With

        ' Nodes are 1-based, so Nodes(2) is the first person node and exists only when the count
        ' exceeds one.
        If TWAval.Nodes.Count > 1 Then TWAval.SelectedItem = TWAval.Nodes(2)
        If Not lfLoading Then TWAval.SetFocus()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Dim ls As Short
        ' A result of 5 resumes at the statement after the failing one; any other result ends the
        ' routine with the normal cursor.
        ls = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If ls = 5 Then Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cbFilial_Click() Handles cbFilial.Click
        If Not lfLoading Then sCarregaPessoas()
    End Sub

    Private Sub cbFilial_GotFocus() Handles cbFilial.GotFocus
        Call sLimpaTela()
    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim liPosCodigo As Short

        ' The type code is the text before the first hyphen, e.g. "ABC-Text" gives position 4 and
        ' code "ABC"; the function's return value then overwrites liPosCodigo and is not used.
        liPosCodigo = InStr(cbTpPess.Text, "-")

        If liPosCodigo = 0 Then
            lsCdAgrMat = ""
            lsTpPess = ""
        Else
            lsTpPess = Microsoft.VisualBasic.Left(cbTpPess.Text, liPosCodigo - 1)
            liPosCodigo = oFAD.CR_fGetAgrupMatricula(lsTpPess, lsCdAgrMat)
        End If

        If Not lfLoading Then sCarregaPessoas()

    End Sub

    Private Sub cbTpPess_GotFocus() Handles cbTpPess.GotFocus
        Call sLimpaTela()
    End Sub

    ''' <summary>
    ''' Only Salva, Cancela and Incluir change here; Exclui is set by sLimpaTela, sMostraTela and
    ''' the Exclui action.
    ''' </summary>
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
        'True - edicao
        'False - padrao
        If pModo Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
        Else
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
        End If

    End Sub


    ''' <summary>
    ''' Opens the concept picklist for the category equal to cbConc.ListIndex, so the order of items
    ''' added in Form_Load decides the category; the choice comes back through PL1_Change.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        Dim lsSQL As String = ""
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = HSIS.BDClasse : .DBConexao = HSIS.BDConexao : .Tipo = CRPLst80.crEnumTipoPickList.crPLstTabela
            .Titulo = "Conceitos" : .Campo1 = "conCodConceito" : .Campo2 = "conDenominacao"
            .Campo3 = "conIntervaloNotas" : .TituloCol3 = "Avaliação"
            lsSQL = "TRN_CONCEITO WHERE conCategoria=" & cbConc.ListIndex
            .Sql = lsSQL : .SqlOrdCod = "ORDER BY conCodConceito ASC" : .Ativa()
        End With
    End Sub

    ''' <summary>
    ''' lfLoading is raised around the clears so the Change handlers of the text boxes do not enter
    ''' edit mode. The mask is emptied before the text and is put back by txeDataAval_GotFocus.
    ''' </summary>
    Private Sub sLimpaTela()

        lfLoading = True

        txeDataAval.Mask = ""
        txeDataAval.Text = ""
        txCdConceito.Text = "" : txObserv.Text = "" : lblConceito.Caption = ""

        frDadosAval.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
        lfLoading = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Const lsINCLUI = "INCLUI"
        Const lsEXCLUI = "EXCLUI"
        Const lsSALVA = "SALVA"
        Const lsSAIR = "SAI"
        Const lsCANCELA = "CANCELA"
        Const lsIMPRIME = "IMPRIME"

        Dim liRet As Short
        Dim llRet As Short
        On Error GoTo TrataErro
        Select Case button.Key
            Case lsINCLUI
                ' Opens an empty data frame for a new evaluation of the person in llCodPessoa and
                ' sets mode 1.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crUsrPrivGeracao, 0) Then Exit Sub

                frDadosAval.Enabled = True
                txeDataAval.Mask = ""
                txeDataAval.Text = ""
                txCdConceito.Text = "" : txObserv.Text = "" : lblConceito.Caption = ""

                txeDataAval.Enabled = True : txeDataAval.SetFocus()
                lfModoEdicao = 1
                sSetBotoesEdit(True)

            Case lsSALVA
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crUsrPrivGeracao, 0) Then Exit Sub

                ' The date is checked before the concept; each failure shows a numbered message
                ' and moves focus to the field to correct.
                If Not VBLibrary.VB6Methods.IsDate6(txeDataAval.Text) Then
                    oErr.CR_Msg(22, vbCritical, "Crítica")
                    txeDataAval.SetFocus()
                    Exit Sub
                End If
                If txCdConceito.Text = "" Then
                    oErr.CR_Msg(24, vbCritical, "Crítica")
                    cmdPlist.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oAvlDes
                    .CodPessoa = llCodPessoa
                    .CodConceito = txCdConceito.Text
                    .Categoria = cbConc.ListIndex
                    .DataAvaliacao = txeDataAval.FormattedText
                    .Observacao = txObserv.Text
                    ' Mode 1 adds and mode 2 changes; the tree is rebuilt only when Retorno is 0,
                    ' but the buttons and the mode are reset either way.
                    .Salva(lfModoEdicao)
                    If .Retorno = 0 Then sCarregaPessoas()
                End With

                sSetBotoesEdit(False)
                lfModoEdicao = 0
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case lsEXCLUI
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crUsrPrivExclusão, 0) Then Exit Sub

                ' Exclui is disabled before the question, so answering No leaves it off until
                ' another date node is shown.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
                ' vbDefaultButton2 makes No the default answer.
                llRet = oErr.CR_Msg(12, vbYesNo + vbQuestion + vbDefaultButton2, "Confirmação")
                If llRet <> vbYes Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oAvlDes
                    .CodPessoa = llCodPessoa
                    ' Deletes the record selected by the last clicked date node.
                    .DataAvaliacao = ldDtAval
                    .Exclui()
                    If .Retorno = 0 Then sCarregaPessoas()
                End With

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case lsCANCELA
                Call sSetBotoesEdit(False) : Call sLimpaTela()
                lfModoEdicao = 0
            Case lsIMPRIME
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crUsrPrivAcessoRelatorio, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Opens the report form without blocking; DoEvents6 and Refresh repaint this form
                ' before the cursor is restored.
                Call f76AvalDesempImp.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6() : Me.Refresh()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            Case lsSAIR
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select
LbFim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        ' Any error is shown and execution resumes at LbFim so the cursor is always reset.
        liRet = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume LbFim

    End Sub

    ''' <summary>
    ''' Sets database access on oAvlDes before any query runs, and keeps lfLoading True while the
    ''' combo boxes are filled so their Click handlers do not rebuild the tree.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        lsUsrPrivInd = T_Priv.AvalDesemp
        Me.Top = 45 : Me.Left = 45
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("2222201")

        With oAvlDes
            .BDConexao = HSIS.BDConexao : .BDClasse = HSIS.BDClasse
        End With

        lfLoading = True : lfModoEdicao = 0

        lblConceito.Caption = ""

        Me.Show(0, Nothing)


        ' The position in this list is the category number saved with an evaluation and used in
        ' the picklist filter; sMostraTela sets ListIndex back from the saved category.
        cbConc.AddItem("APRV-Aproveitamento", -1)
        cbConc.AddItem("AVAL-Avaliação ", -1)
        cbConc.AddItem("AVL1-Avaliação (1)", -1)
        cbConc.AddItem("AVL2-Avaliação (2)", -1)
        cbConc.AddItem("AVL3-Avaliação (3)", -1)
        cbConc.AddItem("DIAG-Diagnóstico", -1)
        cbConc.ListIndex = 0

        Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 0)
        Call CR77Lib.oModObj.CR_sCarregaTpPess(cbTpPess, 2)


        ' The first option selects Candidato 0 for the tree.
        opCand(0).Value = True

        lfLoading = False

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub


    ''' <summary>
    ''' Rebuilds the tree on every option change, without checking lfLoading.
    ''' </summary>
    Private Sub opCand_Click(ByRef Index As Short)

        sCarregaPessoas()
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change


        ' Status True means a row was picked: Retorno1 is the concept code and Retorno2 its text.
        ' Setting the code fires txCdConceito_Change and puts the form into edit mode.
        If Status Then
            txCdConceito.Text = PL1.Retorno1
            lblConceito.Caption = PL1.Retorno2
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim liRet As Short
        liRet = oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Loads the evaluation for llCodPessoa and ldDtAval into the fields under lfLoading. The date
    ''' box is disabled because it selects the record, and Exclui is enabled; if the lookup fails
    ''' the fields are cleared.
    ''' </summary>
    Private Sub sMostraTela()
        On Error Resume Next
        With oAvlDes
            .CodPessoa = llCodPessoa : .DataAvaliacao = ldDtAval
            .BuscaAvaliacao()
            If .Retorno = 0 Then
                lfLoading = True : frDadosAval.Enabled = True
                txeDataAval.Text = .DataAvaliacao

                txCdConceito.Text = .CodConceito : cbConc.ListIndex = .Categoria
                lblConceito.Caption = T_Main.oTRNObj.TRN_fGetConceito(txCdConceito.Text, .Categoria)

                txObserv.Text = .Observacao : txeDataAval.Enabled = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
                lfLoading = False
            Else
                Call sLimpaTela()
            End If
        End With

    End Sub

    ''' <summary>
    ''' The root node clears the form; a node whose Tag is a date reads the person from its parent
    ''' and shows that evaluation; a person node fills the labels and clears the fields.
    ''' </summary>
    Private Sub TWAval_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWAval.NodeClick
        Dim i As Short

        On Error Resume Next
        If Node.Parent Is Nothing Then
            Call sLimpaTela()
            sSetBotoesEdit(False)

            Exit Sub
        End If
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
        If VBLibrary.VB6Methods.IsDate6(Node.Tag) Then
            ' Person text is matriculation, " - ", name, so splitting at the first hyphen gives
            ' "123 " and " NAME" for "123 - NAME".
            i = InStr(Node.Parent.Text, "-") : lblMatric.Caption = Microsoft.VisualBasic.Left(Node.Parent.Text, i - 1)
            lblNome.Caption = Mid(Node.Parent.Text, i + 1) : llCodPessoa = Node.Parent.Tag
            ldDtAval = Node.Tag
            sMostraTela()
        Else
            i = InStr(Node.Text, "-") : lblMatric.Caption = Microsoft.VisualBasic.Left(Node.Text, i - 1)
            lblNome.Caption = Mid(Node.Text, i + 1) : llCodPessoa = Node.Tag
            Call sLimpaTela()
        End If

    End Sub

    Private Sub txCdConceito_Change() Handles txCdConceito.Change
        If lfLoading Then Exit Sub

        ' The first user edit switches mode to 2, but a new record stays in mode 1.
        If Not lfModoEdicao = 1 Then lfModoEdicao = 2
        sSetBotoesEdit(True)
    End Sub


    Private Sub txeDataAval_GotFocus() Handles txeDataAval.GotFocus
        ' The date mask applies only while typing; sLimpaTela and Incluir empty it again.
        txeDataAval.Mask = "##/##/####"
    End Sub

    Private Sub txObserv_Change() Handles txObserv.Change
        If lfLoading Then Exit Sub

        If Not lfModoEdicao = 1 Then lfModoEdicao = 2
        sSetBotoesEdit(True)
    End Sub
End Class
