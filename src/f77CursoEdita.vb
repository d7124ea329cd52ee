' Shows and edits a training course's data, and mainly builds a tree of the course's skills
' grouped by factor group. A node click on the skills tree stores the selected skill's code, name
' and group in form fields. A later double-click reads those fields to open a pick list of that
' factor's grades. A node click on the prerequisite tree loads the selected entry into the edit
' controls. While lfLoading is True, every text Change handler shown here skips marking the record
' as changed in the toolbar.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports CRPLst80

Partial Friend Class f77CursoEdita
    Inherits VBLibrary.VB6Form

    'Modo de edição dos pré-requisitos ...
    Private lfModoEdPR As Short

    'Evento de loading dos dados...
    Private lfLoading As Boolean

    Private oCrs As New o76TrnCursos
    ''' <summary>
    ''' oCrsHab acts as a cursor over the course's skills: set its filters, call MontaSet, then read
    ''' fields and call LeProximo until Retorno is nonzero.
    ''' </summary>
    Private oPreReq As New oCursoPreReq
    Private oCrsHab As New oCursoHabilidad
    ''' <summary>
    ''' Filled by TVHabil_NodeClick and read by TVHabil_DblClick, so a double-click uses the last
    ''' clicked skill.
    ''' </summary>
    Private lsCodHabil As String = ""
    Private sNomeFator As String = ""
    Private sNomeGrupo As String = ""
    ''' <summary>
    ''' Set True by sCarregaHabilids when any skill outside the "Local" group has grade 0.
    ''' </summary>
    Private IdGrauZero As Boolean


    '----------------------------------------
    'variaveis de treinamento por Cargo
    '----------------------------------------
    Private oTrnCrg As New o76TreinDoCargo
    Private oCargo As New o76CadCargos
    Private oHabil As New o76HabilPorCargo
    Private lsCodCargo As String = ""
    '----------------------------------------

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optEstrutura As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optCond As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opTpTreiCap As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opModTreiCap As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    'exibe Treeview das Habilidades 
    Private Sub sCarregaHabilids()    '@
        ' On error, CR_TrataErros decides: result 5 resumes at the next line; anything else
        ' restores the cursor and leaves the tree partly built.
        On Error GoTo Trata_Erro

        Dim No_Raiz As VB6Node
        Dim No_Flho As VB6Node
        Dim li_NodoPai As String = ""
        Dim li_NodoAtu As String = ""
        Dim li_Chave As String = ""


        MousePointer = MousePointerConstants.vbHourglass

        With TVHabil
            Call .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = My.Forms.MDITrein.ImageList1
            ' Every group node is attached to the "Root" key.
            No_Raiz = .Nodes.Add(, MSComctlLib.tvwRelationshipConstants.tvwNext, "Root", "Tipos Existentes", 0, 0)
            No_Raiz.Image = 7
            No_Raiz.Expanded = True
        End With

        With oCrsHab
            .CodEmpresa = P_EmpCurso
            .CodCurso = txCdCurso.Text
            .OrdemSet = 0
            ' The filters must be set before MontaSet, which starts the enumeration.
            .TotalSet = True

            'carrega os setores da empresa
            .MontaSet()

            ' A sentinel that no group code equals, so the first record always creates a group
            ' node. A group node is added only when the code differs from the previous record's,
            ' so one group's records must arrive together to share a node.
            li_NodoPai = "XXXXXXXXX"
            IdGrauZero = False

            Do While .Retorno = 0

                ' A blank group code is shown as "Local". TVHabil_DblClick checks for this text to
                ' skip the grade pick list.
                If .CodGrupoFator = "" Then
                    .CodGrupoFator = "Local"
                    .DenominacaoGrupo = "Cadastrada via Módulo de Treinamento"
                End If

                If .CodGrupoFator <> li_NodoPai Then
                    No_Flho = TVHabil.Nodes.Add("Root", MSComctlLib.tvwRelationshipConstants.tvwChild, "%" & .CodGrupoFator, .CodGrupoFator & " - " & .DenominacaoGrupo, 0, 0)
                    ' The "&" prefix on the Tag marks group nodes; TVHabil_NodeClick tests it to
                    ' keep the delete button off for groups.
                    No_Flho.Tag = "&" & .CodGrupoFator
                    No_Flho.Image = 8
                    No_Flho.Expanded = True
                    li_NodoPai = .CodGrupoFator
                End If


                '----
                li_NodoAtu = "%" & .CodGrupoFator
                ' Child keys combine the group and skill codes, e.g. group G1 and skill H7 give
                ' "%G1*H7".
                li_Chave = li_NodoAtu & "*" & .CodHabilidade

                ' When Origem is nonzero the text gets a "(Grau n)" suffix, which
                ' TVHabil_NodeClick cuts off at the first "(".
                If .Origem = 0 Then
                    No_Flho = TVHabil.Nodes.Add(li_NodoAtu, MSComctlLib.tvwRelationshipConstants.tvwChild, li_Chave, .CodHabilidade & " - " & .Denominacao, 0, 0)
                Else
                    No_Flho = TVHabil.Nodes.Add(li_NodoAtu, MSComctlLib.tvwRelationshipConstants.tvwChild, li_Chave, .CodHabilidade & " - " & .Denominacao & "   (Grau " & .NroGrau & ")", 0, 0)
                End If
                No_Flho.Tag = .CodHabilidade

                No_Flho.Image = 17
                No_Flho.Expanded = True

                If .NroGrau = 0 And .CodGrupoFator <> "Local" Then
                    IdGrauZero = True
                End If

                .LeProximo()
            Loop

        End With

        ' Node 1 is the root, so item 2 is the first group node; it is selected only if at least
        ' one record was loaded.
        If TVHabil.Nodes.Count > 1 Then
            TVHabil.SelectedItem = TVHabil.Nodes.Item(2)
        End If
        TVHabil.SetFocus()

        MousePointer = MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Habil./Conhecimento")
            Case 5
                Resume Next
        End Select

        MousePointer = MousePointerConstants.vbDefault

    End Sub

    Private Sub TVHabil_DblClick() Handles TVHabil.DblClick
        ' cmdExcHab is enabled only after a skill node is clicked, so this runs only for a skill.
        ' sNomeGrupo holds the parent text, e.g. "Local - Cadastrada…", whose first five
        ' characters mark local skills.
        If cmdExcHab.Enabled = True Then
            If VB.Left(sNomeGrupo, 5) <> "Local" Then
                With PL1
                    .DBClasse = HSIS.BDClasse
                    .DBConexao = HSIS.BDConexao
                    .Indice = 4
                    .Tipo = crEnumTipoPickList.crPL_EMOLDURADO
                    .Titulo = "Graus do Fator  " & sNomeFator
                    .Campo1 = "OrdemGrau"
                    .Campo2 = "DescricaoGrau"
                    .TituloCol1 = "Nro. Grau"
                    .TituloCol2 = "Descrição"
                    ' Single quotes in the code are doubled before being placed in the filter,
                    ' e.g. O'X becomes O''X.
                    .Sql = "CAD_FATOR_GRAU" & " WHERE CodFator = '" & Replace(lsCodHabil, "'", "''") & "'"
                    .SqlOrdCod = "OrdemGrau ASC"
                    .Ativa()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' The names are cleared on every click, so the root and group nodes leave them empty and keep
    ''' the delete button disabled.
    ''' </summary>
    Private Sub TVHabil_NodeClick(ByVal Node As VB6Node) Handles TVHabil.NodeClick

        sNomeGrupo = ""
        sNomeFator = ""

        If Node.Parent Is Nothing Then
            cmdExcHab.Enabled = False
        Else
            'fator novo = desabilita botoes..
            If VB.Left(Node.Tag, 1) = "&" Then
                cmdExcHab.Enabled = False

            Else    'Fato antigo, já cadastrado ... 

                sNomeGrupo = Node.Parent.Text

                Dim liAux As Short
                ' For "H7 - Nome   (Grau 2)" the "(" is at position 15, so sNomeFator keeps the
                ' first 14 characters, trailing spaces included.
                liAux = InStr(Node.Text, "(")
                If liAux = 0 Then
                    sNomeFator = Node.Text
                Else
                    sNomeFator = Mid(Node.Text, 1, liAux - 1)
                End If
                lsCodHabil = Node.Tag

                cmdExcHab.Enabled = True

            End If
        End If


    End Sub


    ''' <summary>
    ''' Every click first resets the edit controls and sets lfModoEdPR to 0. A node without a parent
    ''' stops here with everything disabled.
    ''' </summary>
    Private Sub TWPreReq_NodeClick(ByVal Node As VB6Node) Handles TWPreReq.NodeClick

        txPRCodCurso.Text = ""
        lblCursoR.Caption = ""
        cmdPlist(0).Enabled = False
        optCond(0).Enabled = False
        optCond(1).Enabled = False
        optCond(0).Value = False
        optCond(1).Value = False
        cmdExclui.Enabled = False
        lfModoEdPR = 0

        If Node.Parent Is Nothing Then
            Exit Sub
        End If

        ' lfLoading stays True while the controls are filled, so handlers that check it ignore
        ' these assignments.
        lfLoading = True
        ' A key starting with "R" is the course node itself, and its Tag holds the course. On
        ' other nodes the parent Tag is the course and the node's own Tag is the prerequisite.
        If VB.Left(Node.Key, 1) = "R" Then 'Nodo raiz - Curso
            lblCursoR.Caption = Node.Tag
            txPRCodCurso.Text = lblCursoR.Caption
            optCond(0).Value = True
            lblCursoR.Visible = False
        Else
            lblCursoR.Caption = Node.Parent.Tag
            txPRCodCurso.Text = Node.Tag    'Pode ser um curso ou uma disciplina!
            optCond(1).Value = True
            lblCursoR.Visible = True
        End If

        cmdExclui.Enabled = True
        cmdPlist(0).Enabled = False
        ' Mode 2 marks an existing prerequisite loaded for deletion, with the pick button kept
        ' disabled.
        lfModoEdPR = 2
        lfLoading = False

    End Sub

    Private Sub txArea_Change() Handles txArea.Change
        If lfLoading = True Then Exit Sub
        ' Each field's Change handler follows the same pattern: it ignores changes made during
        ' loading and otherwise sets the toolbar state.
        CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txCateg_Change() Handles txCateg.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txcodTreiCap_Change() Handles txcodTreiCap.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")
        ' Also records that the course name changed.
        T_crsAlterouNome = True
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txFormaTreinamento_Change() Handles txFormaTreinamento.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txMetodoTreinamento_Change() Handles txMetodoTreinamento.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")
    End Sub

    Private Sub txNroVagas_Change() Handles txNroVagas.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")
    End Sub

    Private Sub txQH_Change() Handles txQH.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub

    Private Sub txQH_KeyPress(ByRef KeyAscii As Short) Handles txQH.KeyPress
        ' Enter is discarded, and a period (46) is turned into a comma (44), so the decimal
        ' separator typed is always a comma.
        If KeyAscii = 13 Then KeyAscii = 0
        If KeyAscii = 46 Then KeyAscii = 44
    End Sub

    Private Sub txTipoTreinamento_Change() Handles txTipoTreinamento.Change
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' InitializeComponents builds the control arrays in listed order, not by suffix:
        ' cmdPlist(0) is cmdPlist_007 and optCond(0) is optCond_001.
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_007, cmdPlist_006, cmdPlist_005, cmdPlist_003, cmdPlist_000, cmdPlist_001, cmdPlist_002, cmdPlist_008})
        optTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optTipo_001, optTipo_000})
        optEstrutura = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optEstrutura_001, optEstrutura_000})
        optCond = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optCond_001, optCond_000})
        opTpTreiCap = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpTreiCap_000, opTpTreiCap_001, opTpTreiCap_002, opTpTreiCap_003, opTpTreiCap_004})
        opModTreiCap = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opModTreiCap_001, opModTreiCap_000, opModTreiCap_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
