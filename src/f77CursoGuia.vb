' Lists a company's training courses and drives adding, editing, deleting and printing them.
' Course data comes from an o76TrnCursos object, which Form_Load must create before sMostraCursos
' can run. A group picklist (PL1) and the search, order and enabled-course controls all narrow the
' list, and each change reloads it through sMostraCursos. The selected course code is handed to
' the modal editor forms through shared globals (T_crsCodCurso, T_crsModoAbre, T_crsAlterouNome),
' and the list is reloaded after they close. Toolbar button states change with CR_SetBarra at each
' step.
Partial Friend Class f77CursoGuia

    ''' <summary>
    ''' Course query and delete object, shared by the listing and the EXCLUI action; created in
    ''' Form_Load and released in Form_Unload.
    ''' </summary>
    Private oCrs             As o76TrnCursos
    ''' <summary>
    ''' Search mode passed to MontaSet: 0 lists every course with an empty argument, 1 searches by
    ''' the text in txArgum.
    ''' </summary>
    Private lfModoBusca      As Short
    Private lsUsrPrivInd     As String = ""
    ''' <summary>
    ''' Set only while Form_Load sets the default options, so optOrdem_Click does not reload the
    ''' list then.
    ''' </summary>
    Private lfLoading        As Boolean
    ''' <summary>
    ''' List index of the selected course; -1 when nothing is selected or after the list is rebuilt.
    ''' </summary>
    Private liIndex          As Short
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    ''' <summary>
    ''' optBusca(0) and optOrdem(0) are the controls named _001, because InitializeComponents fills
    ''' each array in the order _001, _000.
    ''' </summary>
    Public optBusca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponents()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_001})
        optBusca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optBusca_001, optBusca_000})
        optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrdem_001, optOrdem_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Ticking or unticking reloads the list at once with the new enabled-course filter.
    ''' </summary>
    Private Sub chkDesabilitado_Click() Handles chkDesabilitado.Click
        sMostraCursos()
    End Sub

    Private Sub cmdGrupoCursos_Click() Handles cmdGrupoCursos.Click
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        f77CursoGrupo.Show(1, Nothing)
        ' Lets pending paint messages run after the modal group form closes, so the refresh
        ' redraws the uncovered area.
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdPesquisa_Click() Handles cmdPesquisa.Click

        sMostraCursos()

    End Sub

    ''' <summary>
    ''' Lists the company's courses in List1 as "code - title" under a title line at item 0, in the
    ''' chosen order, filtered by the title search, by the group in txCodCursoGrupo and, while
    ''' chkDesabilitado is ticked, to the active courses.
    ''' </summary>
    Private Sub sMostraCursos()

        On Error GoTo Erro_Lista

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        List1.Clear()
        List1.AddItem("Código - Título")

        With oCrs
            .CodEmpresa = P_EmpCurso
            .CodCursoGrupo = txCodCursoGrupo.Text
            ' Passes 1 when the box is ticked and 0 otherwise.
            .Habilitado = If(chkDesabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, 1, 0)
            .TotalSet = True
            ' The sort order depends on whether the first order option is selected.
            .OrdemSet = optOrdem(0).Value
            .MontaSet(lfModoBusca, txArgum.Text)
            ' Rows are read until Retorno becomes non-zero. The title line added above stays at
            ' index 0, so course rows start at index 1.
            Do While .Retorno = 0
                List1.AddItem(.CodCurso & " - " & .TituloCurso)
                .LeProximo()
            Loop
        End With
        ' The list was rebuilt, so any earlier selection index no longer points to the same
        ' course.
        liIndex = -1

Sai_Lista:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_Lista:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição dos Cursos")
        ' Goes back through Sai_Lista so the hourglass is cleared even after an error.
        Resume Sai_Lista

    End Sub

    Private Sub cmdPlist_Click(ByRef Index As Short)

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' PL1_Change receives this index back as Indice to know which picklist returned.
        PL1.Indice = Index
        PL1.Tipo = CRPLst80.crEnumTipoPickList.PL_Simples

        Select Case Index

            Case 1 'Grupos
                PL1.Tipo = CRPLst80.crEnumTipoPickList.PL_Simples
                PL1.Titulo = "Grupos de Cursos"
                PL1.Campo1 = "CodCursoGrupo"
                PL1.Campo2 = "Denominacao"
                ' Single quotes in the company code are doubled so the value stays inside the SQL
                ' string literal.
                PL1.Sql = "TRN_CURSO_GRUPO WHERE CodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                PL1.SqlOrdCod = " ORDER BY CodCursoGrupo ASC"
                PL1.SqlOrdAlfa = " ORDER BY Denominacao ASC"

        End Select
        ' The result comes back in PL1_Change or PL1_TrapError, and both reset the hourglass set
        ' above.
        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_Evento
        Dim lsChave As String = ""

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.face_Inclui, 0) = False Then Exit Sub

                CRTBAR1.CR_SetBarra("2220202")

                ' Mode 1 opens the editor to add a course; EDITA uses 0 to alter the course in
                ' T_crsCodCurso.
                T_crsModoAbre = 1
                ' This customer ID selects an alternative editor form for both adding and editing.
                If HSIS.CustomID = "CST0139" Then
                    f77CursoEditaDP.Show(1, Nothing)
                Else
                    f77CursoEdita.Show(1, Nothing)
                End If
                sMostraCursos()

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_Refresh)

            Case "EXCLUI"

                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.face_Exclui, 0) = False Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                lsChave = "SELECT eveCodCurso FROM TRN_EVENTO"
                lsChave = lsChave & " WHERE eveCodCurso='" & Replace(T_crsCodCurso, "'", "''") & "'"
                ' If any event still uses this course, the jump to Final skips confirmation and
                ' deletion.
                If oModObj.CR_fNaoPodeExcluir(lsChave, "Eventos") Then GoTo Final


                ' Any answer other than Yes resets the toolbar and leaves the course untouched.
                If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_Refresh)
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oCrs
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_crsCodCurso
                    .Exclui()
                    ' The audit entry and reload happen only when the delete returns 0.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Cursos/Exclui/Curso:" & T_crsCodCurso)
                        sMostraCursos()
                    End If
                End With

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_Refresh)
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            Case "EDITA"

                CRTBAR1.CR_SetBarra("2220202")

                T_crsModoAbre = 0
                ' Cleared before the editor opens, so after it closes the list is reloaded only if
                ' the flag came back True.
                T_crsAlterouNome = False
                If HSIS.CustomID = "CST0139" Then
                    f77CursoEditaDP.Show(1, Nothing)
                Else
                    f77CursoEdita.Show(1, Nothing)
                End If
                VBLibrary.VB6Methods.DoEvents6()

                If T_crsAlterouNome Then sMostraCursos()

                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_Refresh)

            Case "CANCELA"

                CRTBAR1.CR_SetBarra("1220201")

                T_crsAlterouNome = False
                ' Clears the selected code that EXCLUI and EDITA would otherwise still act on.
                T_crsCodCurso = ""

            Case "IMPRIME"

                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.face_Imprime, 0) = False Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Opened non-modally, so control reaches Final at once and the pointer is reset.
                f76CursoImprime.Show(0, Nothing)

        End Select

Final:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Erro_Evento:

        ' Any error in the actions above is shown here, and Resume Final restores the pointer.
        Dim lErrv As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Final

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID((Me))

        'Altera posição do form
        Me.Top = 45
        Me.Left = 45

        ' Desabilita opção CRUD Cursos no menu do MDI
        MDITrein.mnuTrnOpc(3).Enabled = False

        ' Privilege set checked by INCLUI, EXCLUI and IMPRIME before they proceed.
        lsUsrPrivInd = T_Priv.CadCurso

        'Altera barra de botões
        CRTBAR1.CR_SetBarra("1220201")

        ' VERIFICA O BANCO DE DADOS
        PL1.DBClasse = HSIS.BDClasse
        ' The picklist uses the same database class and connection as the course object.
        PL1.DBConexao = HSIS.BDConexao

        lblCursoCargo.Caption = ""

        ' Instancia o objeto de consultas
        oCrs = New o76TrnCursos()
        With oCrs
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        If HSIS.CustomID = "CST0068" Then
            LabelTit.Caption = "Ação de T&&D"
            LabelTitDesc.Caption = "Cadastro de Ações de T&&D que podem ter Agendas."
            cmdGrupoCursos.Caption = "Grupos de Ação de T&&D"
        End If

        'Inicia Ordem e Argumento da busca
        lfLoading = True
        ' Defaults: the first order option and the list-all search mode.
        optOrdem(0).Value = True
        optBusca(0).Value = True
        lfLoading = False
        liIndex = -1

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors are ignored so the menu is re-enabled and the object released even if one step
        ' fails.
        On Error Resume Next

        ' Habilita a opção no menu do MDI.
        MDITrein.mnuTrnOpc(3).Enabled = True

        oCrs = Nothing
        VBLibrary.VB6Methods.Unload6(Me)

    End Sub

    Private Sub List1_Click() Handles List1.Click

        If List1.ListCount = 0 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_Refresh)
            Exit Sub
        End If

        ' Index 0 is the title line, so clicking it counts as no selection.
        If List1.ListIndex = 0 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_Refresh)
            Exit Sub
        End If

        liIndex = List1.ListIndex
        ' The code is the text before the first hyphen, trimmed: "C01 - Intro" has "-" at position
        ' 5, so Left takes 4 characters, "C01 ", and Trim gives "C01".
        T_crsCodCurso = Trim(Strings.Left(List1.List(liIndex), InStr(List1.List(liIndex), "-") - 1))
        CRTBAR1.CR_SetBarra("2110101")

    End Sub

    Private Sub List1_DblClick() Handles List1.DblClick

        If List1.ListCount = 0 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_Refresh)
            Exit Sub
        End If

        If List1.ListIndex = 0 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_Refresh)
            Exit Sub
        End If

        ' Double-clicking a course row goes through the toolbar's alter button instead of opening
        ' the editor directly.
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_Alterar)

    End Sub

    Private Sub optBusca_Click(ByRef Index As Short)

        ' The list-all option disables and clears the argument and reloads at once; the search
        ' option waits until cmdPesquisa is clicked.
        If optBusca(0).Value = True Then
            txArgum.Enabled = False
            txArgum.Text = ""
            lfModoBusca = 0
            cmdPesquisa_Click()
        Else
            txArgum.Enabled = True
            txArgum.SetFocus()
            lfModoBusca = 1
        End If

    End Sub

    Private Sub optOrdem_Click(ByRef Index As Short)

        If lfLoading = False Then
            sMostraCursos()
        End If

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' On success the chosen group code and its name fill the filter; on cancel both are
        ' cleared, and the list is reloaded either way.
        If Status = True Then   ' Retorno OK
            Select Case Indice
                Case 1
                    txCodCursoGrupo.Text = PL1.Retorno1
                    lblCursoCargo.Caption = PL1.Retorno2
                    sMostraCursos()   ' Atualiza SQL da grade
            End Select
        Else
            Select Case Indice
                Case 1
                    txCodCursoGrupo.Text = ""
                    lblCursoCargo.Caption = ""
                    sMostraCursos()   ' Atualiza SQL da grade
            End Select
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' Clears the hourglass left by cmdPlist_Click when the picklist reports an error.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

End Class
