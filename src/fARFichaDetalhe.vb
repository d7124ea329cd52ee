' Lists the questions attached to the evaluation form in T_TRN.T_avrCodFicha as a tree grouped by
' question group, and lets the user add a question, change a question's order or remove one.
' Form_Load connects oFARDet to the database and fills the tree through sCarregaQuestoes. Clicking
' a question node loads it in edit mode, while INCLUI clears the fields and uses the picklist PL1
' to choose a new question. The toolbar handler checks the input, saves or deletes through
' oFARDet, writes an audit entry and rebuilds the tree. liModoEdicao is passed to Salva, and
' lfLoading keeps code-driven text changes from enabling Save and Cancel.
Imports VBLibrary
Imports VBLibrary.VBRUN

Partial Friend Class fARFichaDetalhe

    ''' <summary>
    ''' Data object shared by every operation here: the key fields are set just before MontaSet,
    ''' Salva or Exclui, and the outcome is read back from Retorno.
    ''' </summary>
    Private oFARDet As New oARFichaDetalhe
    ''' <summary>
    ''' Privilege indicator filled in Form_Load and checked before insert, save and delete.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' 0 after sLimpaTela, 1 after INCLUI, 2 after clicking a question node; it is passed to Salva
    ''' and picks "Inclui" or "Edita" for the audit text.
    ''' </summary>
    Private liModoEdicao As Short
    ''' <summary>
    ''' True while code writes to the edit fields, so that txOrdem_Change ignores those writes.
    ''' </summary>
    Private lfLoading As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

#Region "Botoes da Tool Bar"
    ''' <summary>
    ''' Configures and opens a lookup over the question table; the choice comes back in PL1_Change,
    ''' which also restores the mouse pointer.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        Dim sSql As String = "TRN_AVALREACAO_QUESTAO"

        Me.MousePointer = MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickTabela
        PL1.Titulo = "Questões de Avaliação"
        PL1.Campo1 = "qarCodGrupo"
        PL1.Campo2 = "qarCodQuestao"
        PL1.Campo3 = "qarTexto"
        PL1.TituloCol1 = "Grupo"
        PL1.TituloCol2 = "Questão"
        PL1.TituloCol3 = "Texto"
        PL1.Sql = sSql
        ' Code order and alphabetical order both keep rows grouped by qarCodGrupo.
        PL1.SqlOrdCod = "ORDER BY qarCodGrupo,qarCodQuestao ASC"
        PL1.SqlOrdAlfa = "ORDER BY qarCodGrupo,qarTexto ASC"
        PL1.Ativa()
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado

        Dim llRow As Short

        On Error GoTo L6

        ' EDITA has no action here; edit mode is entered by clicking a question node in the tree.
        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclui, 0) Then Exit Sub

                'Rotina que limpa todos os campos da tela
                Call sLimpaTela()

                liModoEdicao = 1
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                cmdPlist.Enabled = True

                'Permissão dos botões da Toolbar
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBE, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
                ' While inserting, Delete, Insert and the A button are off, and only Save and
                ' Cancel are on.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBI, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBS, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBC, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBA, CRToolBar80.crEnumTBBotaoStatus.crDisabled)

                cmdPlist.SetFocus()

            Case "EDITA"

            Case "SALVA"
                ' Saving checks the insert privilege in both insert and edit mode.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclui, 0) Then Exit Sub

                If Trim(txCodQuestao.Text) = "" Then
                    oErr.CR_Msg(152, vbCritical, "Crítica")
                    cmdPlist.SetFocus()
                    Exit Sub
                End If

                ' The order must be numeric and from 1 to 99, so "0" or "100" gets message 512. A
                ' numeric value too large for Short, such as "40000", raises an overflow in CType
                ' and goes to L6.
                If Not VB6Methods.IsNumeric6(txOrdem.Text) Then
                    oErr.CR_Msg(512, vbCritical, "Crítica")
                    txOrdem.SetFocus()
                    Exit Sub
                End If

                If CType(txOrdem.Text, Short) < 1 Or CType(txOrdem.Text, Short) > 99 Then
                    oErr.CR_Msg(512, vbCritical, "Crítica")
                    txOrdem.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = MousePointerConstants.vbHourglass

                With oFARDet
                    .CodFicha = T_TRN.T_avrCodFicha
                    .CodQuestao = CShort(txCodQuestao.Text)
                    .OrdemQuestao = CShort(txOrdem.Text)
                    llRow = .BuscaChave
                    Call .Salva(liModoEdicao)

                    ' A Retorno above 2 is shown as a message code. Only 0 logs the audit entry
                    ' and reloads, and 1 or 2 end with no visible effect.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, vbCritical, "Inclusão")
                    Else
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Ficha Avaliação de Reação/Detalhe/" & _
                                                If(liModoEdicao = 1, "Inclui", "Edita") & _
                                                "/Ficha/Questão : " & T_TRN.T_avrCodFicha & _
                                                "-" & txCodQuestao.Text)

                            ' Presses the toolbar's Cancel button from code before the tree is
                            ' rebuilt.
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBC)
                            Call sCarregaQuestoes()
                        End If
                    End If
                End With

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExclui, 0) Then Exit Sub

                ' No is the default button, and any answer but Yes leaves through Exit Select to
                ' L5, which restores the pointer.
                If oErr.CR_Msg(12, vbYesNo + vbQuestion + vbDefaultButton2, "Confirmação") <> vbYes Then
                    Exit Select
                End If

                Me.MousePointer = MousePointerConstants.vbHourglass

                With oFARDet
                    .CodFicha = T_TRN.T_avrCodFicha
                    ' The delete is keyed by form and question code only, not by order. If the
                    ' field is empty, CShort raises an error that goes to L6.
                    .CodQuestao = CShort(txCodQuestao.Text)
                    Call .Exclui(P_EmpCurso)

                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Ficha Avaliação de Reação/Detalhe/Exclusao/Ficha/Questão : " & T_TRN.T_avrCodFicha & "-" & txCodQuestao.Text)
                        Call sCarregaQuestoes()
                        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBE, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
                    End If
                End With

            Case "CANCELA"
                Call sLimpaTela()

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBI, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
        End Select

' Both the normal path and the error path end here, so the hourglass is always reset.
L5:
        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub
L6:
        ' Shows the error, then resumes at L5 instead of leaving the pointer as an hourglass.
        Dim s As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume L5
    End Sub

#End Region

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        ' Centres the form inside the MDI parent.
        Me.Top = (FMDI.Height - Me.Height) / 2
        Me.Left = (FMDI.Width - Me.Width) / 2

        'Coloca o titulo Toolbar
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        'Coloca as permissões na toolBar
        CRTBAR1.CR_SetBarra("1222200")

        lsUsrPrivInd = T_TRN.T_Priv.AvalReacQst

        ' Sizes the status bar control from the form width divided by 15, minus 1.
        stBar_Control.Width = CInt((Me.Width / 15) - 1)

        With stBar
            .Panels(1).Text = T_TRN.T_avrCodFicha
            .Panels(2).Text = T_TRN.T_avrDenomFicha
        End With

        'Inicializações da ficha
        With oFARDet
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        lblTexto.Caption = ""
        Call sCarregaQuestoes()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch. A group node is added whenever CodGrupo differs from the
    ''' previous row, so each group's rows must come consecutively from MontaSet. Otherwise the same
    ''' "G" key would be added twice.
    ''' </summary>
    Private Sub sCarregaQuestoes()
        Dim oNo As VB6Node
        Dim sNoTemp As String = ""
        Dim sNoPai As String = ""

        On Error GoTo L0

        Me.MousePointer = MousePointerConstants.vbHourglass

        With TWFicha
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1

            ' Node keys are "Root", "G" plus the group, and "Q" plus question and order; for
            ' question 7 with order 3 the key is "Q7_3" and the Tag is "3@7", which
            ' TWFicha_NodeClick splits.
            oNo = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Questões da Ficha", 0, 0)
            oNo.Image = 12
            oNo.Expanded = True
        End With

        With oFARDet
            .CodFicha = T_TRN.T_avrCodFicha
            .TotalSet = True

            Call .MontaSet()

            sNoTemp = ""

            ' Reads rows until Retorno turns nonzero, with LeProximo advancing to the next row.
            Do While .Retorno = 0
                If sNoTemp <> .CodGrupo Then
                    sNoPai = "G" & .CodGrupo
                    oNo = TWFicha.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, sNoPai, .CodGrupo & " - " & T_Main.oTRNObj.TRN_fGetNomeGrupoQuestao(.CodGrupo), 0, 0)
                    oNo.Tag = .CodGrupo
                    oNo.Image = 17
                    oNo.Expanded = True
                    sNoTemp = .CodGrupo
                End If

                oNo = TWFicha.Nodes.Add(sNoPai, MSComctlLib.TreeRelationshipConstants.tvwChild, "Q" & .CodQuestao & "_" & .OrdemQuestao, .CodQuestao & " - " & .Texto & .Texto1, 0, 0)
                oNo.Tag = .OrdemQuestao & "@" & .CodQuestao
                oNo.Image = 11
                oNo.Expanded = True

                .LeProximo()
            Loop

        End With

        ' Index 1 is the root, so when any row exists, item 2 is the first group node.
        If TWFicha.Nodes.Count > 1 Then
            With TWFicha
                .SelectedItem = .Nodes.Item(2)
            End With
        End If

        TWFicha.SetFocus()

        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
L0:
        Dim sErr As Short = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        ' Only code 5 from CR_TrataErros resumes at the next statement; any other code ends the
        ' load with the pointer restored.
        If sErr = 5 Then Resume Next

        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

#Region "Lookups"

    ''' <summary>
    ''' Status is true only when a row was chosen: Retorno2 holds the question code, Retorno3 its
    ''' text, and the order defaults to 1.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status Then
            txCodQuestao.Text = PL1.Retorno2
            txOrdem.Text = 1
            lblTexto.Caption = PL1.Retorno3
        End If

        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

#End Region

    ''' <summary>
    ''' Clicking the root or a group node ("G" key) just clears the fields; only question nodes open
    ''' edit mode.
    ''' </summary>
    Private Sub TWFicha_NodeClick(ByVal Node As VB6Node) Handles TWFicha.NodeClick
        'Se for o primeiro Node limpa a tela e sai da rotina
        If Node.Parent Is Nothing Then
            Call sLimpaTela()
            Exit Sub
        End If

        'caso o usuario tenha clicado no Titulo ...Sai da rotina
        If Strings.Left(Node.Key, 1) = "G" Then
            Call sLimpaTela()
            Exit Sub
        End If

        'Aqui nao existe inclusão., somente edição do ultimo nivel
        liModoEdicao = 2

        frEdicao.Enabled = True
        frEdicao.Caption = "Edição"
        ' The picklist is disabled in edit mode, so only the order of an existing question can
        ' change.
        cmdPlist.Enabled = False
        lfLoading = True

        ' Splits the Tag at "@": "3@7" gives order "3" and question "7". The label keeps the node
        ' text after the first "-", so "7 - Text" becomes "Text".
        txOrdem.Text = Strings.Left(Node.Tag, InStr(Node.Tag, "@") - 1)
        txCodQuestao.Text = Mid(Node.Tag, InStr(Node.Tag, "@") + 1)
        lblTexto.Caption = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))

        ' Delete is enabled, but because lfLoading was true while the fields were filled, Save and
        ' Cancel are not switched on here.
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBE, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Returns the form to its idle state: fields blank, frame disabled, Save, Cancel, Delete and A
    ''' off, and liModoEdicao set to 0.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = True

        txCodQuestao.Text = ""
        txOrdem.Text = ""
        lblTexto.Caption = ""

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBS, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBC, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBE, CRToolBar80.crEnumTBBotaoStatus.crDisabled)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBA, CRToolBar80.crEnumTBBotaoStatus.crDisabled)

        frEdicao.Caption = "<<>>"
        frEdicao.Enabled = False

        liModoEdicao = 0
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Save and Cancel are enabled only by user edits of the order; writes made while lfLoading is
    ''' true are ignored.
    ''' </summary>
    Private Sub txOrdem_Change() Handles txOrdem.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBS, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBC, CRToolBar80.crEnumTBBotaoStatus.crEnabled)
        End If
    End Sub

End Class
