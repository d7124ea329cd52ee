' Runs the course maintenance screen: loading it, answering the toolbar, opening the shared pick
' list PL1 and taking back its choices, and moving a course record between the controls and oCrs.
' Form_Load points PL1 and every data object at the HSIS connection, fills the fixed combo lists
' and applies customer-specific captions. It then calls sMostraTela(1) to clear the screen for a
' new course or sMostraTela(0) to read the course in T_crsCodCurso. cmdPlist sets PL1 up by Index
' and PL1_Change handles the result under that same index, either filling a field or writing a
' prerequisite or skill row. The shared flags are lfModoEdicao (1 while the course is not yet
' stored, 0 after it is read) and lfLoading, which stops the option handlers from switching the
' toolbar to "00011" while the code itself sets controls.
Imports VBLibrary
Imports CRSegMgr80
Imports CRPLst80
Imports CRToolBar80

Partial Class f77CursoEdita
    Inherits VB6Form

    ''' <summary>
    ''' Starts a new prerequisite entry after the INCLUI privilege check. lfModoEdPR goes to 1, and
    ''' PL1_Change sets it back to 0 only after a prerequisite row is saved.
    ''' </summary>
    Private Sub cmdInclui_Click() Handles cmdInclui.Click
        If CR_f76ChecaUsrPriv(T_Priv.CadCurso, crEnumPrivilegios.INCLUI, 0) = False Then Exit Sub
        lfModoEdPR = 1

        optCond(0).Enabled = True
        optCond(1).Enabled = True
        ' With no course in lblCursoR, only the required option can be used, because an
        ' alternative is saved against the course shown in lblCursoR (see PL1_Change case 0).
        If Trim(lblCursoR.Caption) = "" Then
            optCond(0).Value = True
            optCond(1).Enabled = False
        End If
        txPRCodCurso.Enabled = True
        txPRCodCurso.Text = ""

        cmdPList(0).Enabled = True
    End Sub

    ''' <summary>
    ''' Each button index sets up the one PL1 control differently and then opens it. PL1 returns the
    ''' same number as Indice to PL1_Change, so the cases here and there must keep matching numbers.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        Dim lsSql As String
        lsSql = ""

        ' Hourglass pointer; it is reset in PL1_Change, in PL1_TrapError, or just before the early
        ' exit in case 2.
        MousePointer = 11

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        ' Composite is only the default; every case below sets Tipo again.
        PL1.Tipo = crEnumTipoPickList.crPLComposta
        PL1.Indice = Index
        Select Case Index

            Case 0
                PL1.Tipo = crEnumTipoPickList.crPLComposta
                'Preenchendo a pick list
                If HSIS.CustomID = "CST0068" Then
                    PL1.Titulo = "Ação de T&D"
                Else
                    PL1.Titulo = "Cursos"
                End If
                PL1.Campo1 = "crsCodCurso"
                PL1.Campo2 = "crsTituloCurso"
                ' Lists the courses of P_EmpCurso except the one being edited, and only those
                ' whose crsHabilitado is 0 or null, which is the value the save writes from an
                ' unchecked chkDesabilitado. Single quotes in the codes are doubled, so a code O'B
                ' is sent as 'O''B'.
                lsSql = "TRN_CURSO WHERE crsCodEmpresa='" & P_EmpCurso & "'" & " AND crsCodCurso <> '" & Replace(txCdCurso.Text, "'", "''") & "'" & " AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
                ' When picking an alternative, the required course it belongs to is left out too,
                ' so a course cannot be its own alternative.
                If Requerido = False Then lsSql = lsSql & " AND crsCodCurso <> '" & Replace(lblCursoR.Caption, "'", "''") & "'"

                PL1.Sql = lsSql
                PL1.SqlOrdCod = "ORDER BY crsCodCurso ASC"
                PL1.SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"

            Case 1
                PL1.Tipo = crEnumTipoPickList.crPLSimples
                If HSIS.CustomID = "CST0068" Then
                    PL1.Titulo = "Categorias de Ação de T&D"
                Else
                    PL1.Titulo = "Categorias de Cursos"
                End If
                ' Simple pick lists get a table code instead of SQL. sMostraTela passes the same
                ' codes to CR_fGetDescrCarac to show the description of a stored value.
                PL1.Sql = "NIVELCUR"

            Case 2
                ' Picking an area needs the INCLUI privilege. The pointer is reset here because
                ' PL1_Change will not run to reset it.
                If CR_f76ChecaUsrPriv(T_Priv.CadCurso, crEnumPrivilegios.INCLUI, 0) = False Then
                    MousePointer = 0
                    Exit Sub
                End If
                PL1.Tipo = crEnumTipoPickList.crPLSimples
                PL1.Titulo = "Área de Atuação"
                PL1.Sql = "AREA"

            Case 3
                PL1.Tipo = crEnumTipoPickList.crPLComposta
                PL1.Titulo = "Habilidades Conhecimentos"
                ' Three columns; both sort orders put the competence group first, then sort by
                ' denomination or by factor code.
                PL1.Campo3 = "cadCodGrupoFator"
                PL1.Campo1 = "cadCodDetAssunto"
                PL1.Campo2 = "cadDenominacao"
                PL1.TituloCol3 = "Grupo Competência"
                PL1.TituloCol1 = "Código Fator"
                PL1.TituloCol2 = "Denominação"
                PL1.Sql = "HABILID"
                PL1.SqlOrdAlfa = "cadCodGrupoFator, cadDenominacao ASC"
                PL1.SqlOrdCod = "cadCodGrupoFator, cadCodDetAssunto ASC"

            Case 5
                PL1.Tipo = crEnumTipoPickList.crPLSimples
                PL1.Titulo = "Formas de Treinamento"
                PL1.Sql = "FORMATRN"

            Case 6
                PL1.Tipo = crEnumTipoPickList.crPLSimples
                PL1.Titulo = "Métodos e Técnicas"
                PL1.Sql = "METODTEC"

            Case 7
                PL1.Tipo = crEnumTipoPickList.crPLSimples
                PL1.Titulo = "Tipo de Treinamento"
                PL1.Sql = "TIPOTRN"

            Case 8
                PL1.Tipo = crEnumTipoPickList.crPLSimples
                PL1.Titulo = "Estados"
                PL1.Sql = "TRCAEXSI"
        End Select

        ' Opens the list; the choice comes back through the PL1.Change event.
        PL1.Ativa()
    End Sub

    Private Sub cmdPrograma_Click() Handles cmdPrograma.Click
        ' Opens the programme form modally, so this form waits until it closes.
        f76CursoPrograma.Show(1)
    End Sub

    ''' <summary>
    ''' SAI closes the screen, SALVA writes the course through oCrs (inserting it while lfModoEdicao
    ''' is 1, then updating it) and CANCELA drops the changes: a new course is cleared again, a
    ''' stored one read back.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
        ' Any error is shown with the "Operação" caption and resumes at Sai, which restores the
        ' pointer.
        On Error GoTo TrataErro
        Dim i As Short
        Select Case button.Key
            Case "SAI"
                ' Unloading goes through Form_QueryUnload, which may offer to save first.
                Unload6(Me)
                Exit Sub
            Case "SALVA"
                If CR_f76ChecaUsrPriv(T_Priv.CadCurso, crEnumPrivilegios.INCLUI, 0) = False Then Exit Sub
                If Trim(txCdCurso.Text) = "" Then
                    oErr.CR_Msg(13, 16, "Crítica")
                    txCdCurso.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenom.Text) = "" Then
                    oErr.CR_Msg(14, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                ' An empty hours field becomes "0", so the numeric check passes and CDbl gets a
                ' number.
                If Trim(txQH.Text) = "" Then txQH.Text = "0"
                If Not IsNumeric6(txQH.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    txQH.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = 11
                With oCrs
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCdCurso.Text
                    .TituloCurso = txDenom.Text
                    .Categoria = txCateg.Text
                    .Area = txArea.Text
                    ' optTipo(0) is stored as 0 and optTipo(1) as 1; sMostraTela maps them back
                    ' the same way.
                    .Interno = If(optTipo(0).Value, 0, 1)
                    ' liTipo is set by optEstrutura_Click: 0 for optEstrutura(0), 1 otherwise.
                    .TipoEstrutura = liTipo
                    .CargaHoraria = CDbl(txQH.Text)
                    ' Val gives 0 for empty text and reads only the leading number, so "12a" is
                    ' stored as 12.
                    .NumeroVagas = Val(txNroVagas.Text)
                    ' The description is stored in twelve pieces of 250 characters and the observation
                    ' in four, in the order sMostraTela joins them.
                    .Descricao = Strings.Left(txDescricao.Text, 250)
                    ' Mid past the end of the text returns an empty string. A 600-character
                    ' description fills Descricao (1-250), Descricao1 (251-500) and Descricao2
                    ' (501-600); the later pieces are empty. With the 2000-character limit that
                    ' Form_Load sets, only Descricao through Descricao7 can hold text.
                    .Descricao1 = Mid(txDescricao.Text, 251, 250)
                    .Descricao2 = Mid(txDescricao.Text, 501, 250)
                    .Descricao3 = Mid(txDescricao.Text, 751, 250)
                    .Descricao4 = Mid(txDescricao.Text, 1001, 250)
                    .Descricao5 = Mid(txDescricao.Text, 1251, 250)
                    .Descricao6 = Mid(txDescricao.Text, 1501, 250)
                    .Descricao7 = Mid(txDescricao.Text, 1751, 250)
                    .Descricao8 = Mid(txDescricao.Text, 2001, 250)
                    .Descricao9 = Mid(txDescricao.Text, 2251, 250)
                    .Descricao10 = Mid(txDescricao.Text, 2501, 250)
                    ' The last piece has no length limit and takes everything from character 2751
                    ' on.
                    .Descricao11 = Mid(txDescricao.Text, 2751)
                    .Observacao1 = Strings.Left(txObservacao.Text, 250)
                    .Observacao2 = Mid(txObservacao.Text, 251, 250)
                    .Observacao3 = Mid(txObservacao.Text, 501, 250)
                    ' Like Descricao11, Observacao4 takes everything from character 751 on.
                    .Observacao4 = Mid(txObservacao.Text, 751)
                    .FormaTreinamento = txFormaTreinamento.Text
                    .MetodoTecnica = txMetodoTreinamento.Text
                    .TipoTreinamento = txTipoTreinamento.Text
                    .Exigido = chkExigido.Value
                    ' The stored Habilitado flag is the state of the "desabilitado" box, which is
                    ' why the course pick list keeps only rows where it is 0 or null.
                    .Habilitado = chkDesabilitado.Value
                    ' Both are stored 1-based, 0 meaning none chosen, as sMostraTela reads them.
                    .Treinamento = cbTreinamento.ListIndex + 1
                    ' The period is stored as the list index itself; "3-Anual" sits at index 3 and
                    ' is stored as 3.
                    .PeriodicidadeVencimento = cbPeriodicidadeVencimento.ListIndex
                    .codTreiCap = txcodTreiCap.Text
                    .modTreiCap = 0
                    ' 0 when no option is selected, otherwise the index of the selected option
                    ' plus one; opModTreiCap(2) gives 3.
                    For i = 0 To 2
                        If opModTreiCap(i).Value Then .modTreiCap = i + 1
                    Next i
                    .tpTreiCap = 0
                    ' Same encoding over five options, giving 0 to 5.
                    For i = 0 To 4
                        If opTpTreiCap(i).Value Then .tpTreiCap = i + 1
                    Next i
                    .Salva(lfModoEdicao)
                    ' Only Retorno 0 counts as saved. Any other value leaves the screen, the edit
                    ' mode and the toolbar as they were.
                    If .Retorno = 0 Then
                        ' Logged before sMostraTela(0) runs, while lfModoEdicao still tells an
                        ' insert from an update. An insert of code C01 logs
                        ' "Cursos/Inclui/Curso:C01".
                        oAudit.CR_Registra("Cursos/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Curso:" & txCdCurso.Text)
                        ' Reading the course back leaves edit mode and opens the tabs keyed on its code.
                        T_crsCodCurso = txCdCurso.Text
                        sMostraTela(0)
                        CRTBAR1.CR_SetBarra("00022")
                    End If
                End With
            Case "CANCELA"
                ' For a course not yet stored, cancel clears the screen again. sMostraTela(1)
                ' leaves through its Exit Sub without reaching Sai, so lfLoading has to be set and
                ' reset here. It keeps the option handlers from switching the toolbar back to
                ' "00011".
                If lfModoEdicao = 1 Then
                    lfLoading = True
                    sMostraTela(1)
                    lfLoading = False
                Else
                    ' A stored course is read again; sMostraTela sets and clears lfLoading itself
                    ' in that branch.
                    sMostraTela(0)
                End If
                CRTBAR1.CR_SetBarra("00022")
        End Select
Sai:
        Me.MousePointer = 0
        Exit Sub
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai
    End Sub

    ''' <summary>
    ''' The help context is set before the error handler is installed. Any error after that shows
    ''' "Abertura" and unloads the form.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        On Error GoTo TrataErro
        CR_s76CenterForm(Me)
        CRTBAR1.CR_SetBarra("00022")
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        ' Under class 0 the description is capped at 2000 characters, which is eight of the
        ' 250-character pieces the save writes.
        If HSIS.BDClasse = 0 Then
            txDescricao.MaxLength = 2000
        End If
        ' Every data object uses the same connection and database class. oCrs takes them as
        ' BDConexao/BDClasse, the others as BD/TipoBanco.
        With oCrs
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With oPreReq
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oCrsHab
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oTrnCrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oHabil
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oCargo
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        ' Kept True while the load sets options and combo lists, so their click handlers leave the
        ' toolbar alone. When an existing course is read, sMostraTela already clears it at its Sai
        ' label.
        lfLoading = True
        If T_Opcoes.CursoPorDisciplina = True Then
            optEstrutura(0).Value = True
        Else
            optEstrutura(1).Value = True
        End If
        ' The required-course box is shown only for customer CST0027.
        If HSIS.CustomID = "CST0027" Then
            frExigido.Visible = True
        Else
            frExigido.Visible = False
        End If

        lblCodTreiCap.Caption = ""
        ' The order of these items is the stored Treinamento code minus one: "Palestra" is stored
        ' as 1, and no selection (-1) as 0.
        cbTreinamento.AddItem("Palestra")
        cbTreinamento.AddItem("Integração")
        cbTreinamento.AddItem("Qualificação")
        cbTreinamento.AddItem("Treinamento Solda")
        cbTreinamento.AddItem("Trein. Solda Elétrica")
        cbTreinamento.ListIndex = -1

        ' Each item's position equals its leading digit, so ListIndex is the stored period.
        cbPeriodicidadeVencimento.AddItem("0-Sem Controle Vcto.")
        cbPeriodicidadeVencimento.AddItem("1-Trimestral")
        cbPeriodicidadeVencimento.AddItem("2-Semestral")
        cbPeriodicidadeVencimento.AddItem("3-Anual")
        cbPeriodicidadeVencimento.AddItem("4-Bienal")
        cbPeriodicidadeVencimento.AddItem("5-Trienal")
        cbPeriodicidadeVencimento.AddItem("6-Quadrienal")
        cbPeriodicidadeVencimento.AddItem("7-Quinquenal")
        cbPeriodicidadeVencimento.ListIndex = 0

        lblCateg.Caption = ""
        lblArea.Caption = ""
        lblFormaTreinamento.Caption = ""
        lblMetodoTecnica.Caption = ""
        lblTipoTreinamento.Caption = ""
        'Alterando os Rótulos para Ação de T&D para este cliente
        If HSIS.CustomID = "CST0068" Then
            Me.Caption = "Ação de T&D"
            lblTitulo.Caption = "Manutenção de  Ação de T&&D."
            lblTituloDesc.Caption = "Permite a inclusão de nova Ação de T&&D"
            lblTitCodCurso.Caption = "Código Ação de T&&D"
            lblTitPkCurso.Caption = "Cód. Ação de T&&D"
            cmdPrograma.Caption = "Conteúdo Programático"
            SSTab3.TabCaption(0) = "Ojetivos da Ação de T&&D"
            lblCategoria.Caption = "Natureza"
            frEstrCurso.Caption = "Estrutura da Ação de T&&D"
            SSTab1.TabVisible(3) = True
            SSTab2.TabCaption(1) = "Ação de T&&D Requeridos"
            sMostraCargos()
        Else
            SSTab1.TabVisible(3) = False
        End If
        If HSIS.CustomID = "CST0139" Then
            SSTab3.TabCaption(1) = "Descrição para Certificado"
        End If
        ' T_crsModoAbre 1 opens a blank course. The prerequisite and skill tabs stay disabled
        ' until sMostraTela reads a stored course and enables them.
        If T_crsModoAbre = 1 Then
            If HSIS.CustomID = "CST0068" Then
                lblTitulo.Caption = "Inclusão de Ação de T&&D"
            Else
                lblTitulo.Caption = "Inclusão de Curso"
            End If
            SSTab1.TabEnabled(1) = False
            SSTab1.TabEnabled(2) = False
            sMostraTela(1)
        Else
            If HSIS.CustomID = "CST0068" Then
                lblTitulo.Caption = "Manutenção de Ação de T&&D"
            Else
                lblTitulo.Caption = "Manutenção de Curso"
            End If
            sMostraTela(0)
        End If

        ' A missing crsPeriodicidadeVencimento column only triggers a warning; the form still
        ' opens.
        If oModObj.CR_f77ExisteColunaTabela("TRN_CURSO", "crsPeriodicidadeVencimento") = False Then
            MsgBox6("Por favor, execute o serviço de atualização 784", MsgBoxStyle.Critical, "Crítica")
        End If
        lfLoading = False
        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        Unload6(Me)
    End Sub

    ''' <summary>
    ''' An enabled Salva button means there are unsaved edits. Answering Yes saves through the
    ''' toolbar handler and cancels this close, so the user has to close again; No closes without
    ''' saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        Dim liResp As Short
        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crtbSalva) Then
            liResp = MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso")
            If liResp = MsgBoxResult.Yes Then
                Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtbSalva)
                Cancel = -1

            End If
        End If

        ' Checked after the save prompt and cancels the close whatever was answered there.
        If IdGrauZero = True Then
            MsgBox6("Há competências/habilidades sem definição de grau. Defina um grau para todas as competências/habilidades!", MsgBoxStyle.Critical, "Crítica")
            Cancel = -1
        End If
    End Sub

    ''' <summary>
    ''' Errors are ignored so that one child form failing to unload does not stop the other.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next
        Me.MousePointer = 11
        Unload6(f76CursoDisciplina)
        Unload6(f76CursoPrograma)
        Me.MousePointer = 0
    End Sub

    ''' <summary>
    ''' Each job item is "code-name" split at the first hyphen; "0012 - Analista" gives lsCodCargo
    ''' "0012" and lblCargo "Analista". Both lists are cleared before being filled for the new job.
    ''' </summary>
    Private Sub lstCargos_Click() Handles lstCargos.Click
        If lstCargos.ListCount = 0 Then Exit Sub
        lstCursos.Clear()
        lstHabil.Clear()
        lsCodCargo = Trim(Strings.Left(lstCargos.Text, InStr(lstCargos.Text, "-") - 1))
        lblCargo.Caption = Trim(Mid(lstCargos.Text, InStr(lstCargos.Text, "-") + 1))

        Call sMostraHabilidades()
        Call sMostraCursos()
    End Sub

    ''' <summary>
    ''' A change made by the user switches the toolbar to "00011"; changes made by the code while
    ''' lfLoading is set are ignored.
    ''' </summary>
    Private Sub opModTreiCap_Click(ByRef Index As Short)
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    ''' <summary>
    ''' Option 0 marks the next picked course as required. Option 1 marks it as an alternative and
    ''' shows lblCursoR, the required course it will be saved against.
    ''' </summary>
    Private Sub optCond_Click(ByRef Index As Short)
        If optCond(0).Value = True Then
            Requerido = True
            lblCursoR.Visible = False
        Else
            Requerido = False
            lblCursoR.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Enables Salva and Retorna one by one instead of switching the whole bar.
    ''' </summary>
    Private Sub cbPeriodicidadeVencimento_Click() Handles cbPeriodicidadeVencimento.Click
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtbSalva, crEnumTBBotaoStatus.crtbHabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crtbRetorna, crEnumTBBotaoStatus.crtbHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' Structure 0 works by disciplines: hours cannot be typed, because sMostraTela reads them
    ''' through BuscaCargaHoraria. For a course not yet stored, both sub-form buttons stay disabled.
    ''' </summary>
    Private Sub optEstrutura_Click(ByRef Index As Short)
        If optEstrutura(0).Value = True Then
            liTipo = 0
            txQH.Enabled = False
            cmdDisciplinas.Enabled = True
            cmdPrograma.Enabled = False
        Else
            liTipo = 1
            txQH.Enabled = True
            cmdDisciplinas.Enabled = False
            cmdPrograma.Enabled = True
        End If
        If lfModoEdicao = 1 Then
            cmdDisciplinas.Enabled = False
            cmdPrograma.Enabled = False
        End If
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub opTpTreiCap_Click(ByRef Index As Short)
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub optTipo_Click(ByRef Index As Short)
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    ''' <summary>
    ''' pOper 1 clears the controls for a new course. Any other value reads T_crsCodCurso through
    ''' oCrs.MontaSet, and the controls and lfModoEdicao change only when Retorno is 0.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)
        On Error GoTo TrataErro
        Me.MousePointer = 11

        Select Case pOper
            Case 1
                lfModoEdicao = 1
                txCdCurso.Text = ""
                txDenom.Text = ""
                txCateg.Text = ""
                txArea.Text = ""
                txQH.Text = ""
                txNroVagas.Text = ""
                txDescricao.Text = ""
                txObservacao.Text = ""
                lblCateg.Caption = ""
                lblArea.Caption = ""
                txFormaTreinamento.Text = ""
                txMetodoTreinamento.Text = ""
                txTipoTreinamento.Text = ""
                lblFormaTreinamento.Caption = ""
                lblMetodoTecnica.Caption = ""
                lblTipoTreinamento.Caption = ""
                chkExigido.Value = 0
                chkDesabilitado.Value = 0
                ' -1 leaves the combo with no selection, which the save stores as Treinamento 0.
                cbTreinamento.ListIndex = -1

                optTipo(0).Enabled = True
                optTipo(1).Enabled = True
                optTipo(0).Value = True
                cmdPList(1).Enabled = True
                cmdPlist(2).Enabled = True
                txCdCurso.Enabled = True
                txcodTreiCap.Text = ""
                lblCodTreiCap.Caption = ""
                opModTreiCap(0).Value = False
                opModTreiCap(1).Value = False
                opModTreiCap(2).Value = False
                opTpTreiCap(0).Value = False
                opTpTreiCap(1).Value = False
                opTpTreiCap(2).Value = False
                opTpTreiCap(3).Value = False
                opTpTreiCap(4).Value = False

                ' A new course starts with the structure chosen in the options, as at load.
                If T_Opcoes.CursoPorDisciplina = True Then
                    optEstrutura(0).Value = True
                Else
                    optEstrutura(1).Value = True
                End If

                cmdDisciplinas.Enabled = False
                cmdPrograma.Enabled = False
                ' This branch leaves through Exit Sub without reaching Sai, so lfLoading is left
                ' as the caller set it.
                txCdCurso.SetFocus()
                Me.MousePointer = 0
                Exit Sub

            Case Else
                '*************************************************
                'Buscando o registro de todas as tabelas
                lfLoading = True
                With oCrs
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_crsCodCurso
                    .TotalSet = False
                    .MontaSet(0, "")
                    If .Retorno = 0 Then
                        txCdCurso.Text = .CodCurso
                        ' The global key follows the code as stored, which the tabs and the save
                        ' use afterwards.
                        T_crsCodCurso = txCdCurso.Text
                        txDenom.Text = .TituloCurso
                        T_crsDenominacao = txDenom.Text
                        If .Interno = 0 Then
                            optTipo(0).Value = True
                        Else
                            optTipo(1).Value = True
                        End If
                        ' Structure 1 shows the stored CargaHoraria. The other structure gets its
                        ' hours from BuscaCargaHoraria for this company and course, in the
                        ' "#,##0.00" pattern.
                        If .TipoEstrutura = 1 Then
                            optEstrutura(1).Value = True
                            txQH.Text = Format6(.CargaHoraria, "#,##0.00", 0, 0)
                            cmdDisciplinas.Enabled = False
                            cmdPrograma.Enabled = True
                        Else
                            optEstrutura(0).Value = True
                            txQH.Text = Format6(.BuscaCargaHoraria(P_EmpCurso, txCdCurso.Text), "#,##0.00", 0, 0)
                            cmdDisciplinas.Enabled = True
                            cmdPrograma.Enabled = False
                        End If
                        chkExigido.Value = .Exigido
                        chkDesabilitado.Value = .Habilitado
                        ' Stored 0 gives -1 (no selection); 3 selects "Qualificação".
                        cbTreinamento.ListIndex = .Treinamento - 1
                        txCateg.Text = .Categoria
                        ' Every code field gets its description from the same table code its pick
                        ' list uses.
                        lblCateg.Caption = oModObj.CR_fGetDescrCarac("NIVELCUR", txCateg.Text)
                        txArea.Text = .Area
                        lblArea.Caption = oModObj.CR_fGetDescrCarac("AREA", txArea.Text)
                        ' Joins the twelve pieces in the order the save split them, spread over
                        ' three statements.
                        txDescricao.Text = .Descricao & .Descricao1 & .Descricao2 & .Descricao3 & .Descricao4 & .Descricao5
                        txDescricao.AppendText(.Descricao6 & .Descricao7 & .Descricao8 & .Descricao9 & .Descricao10)
                        txDescricao.AppendText(.Descricao11)
                        txNroVagas.Text = CStr(.NumeroVagas)
                        txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4
                        txFormaTreinamento.Text = .FormaTreinamento
                        txMetodoTreinamento.Text = .MetodoTecnica
                        txTipoTreinamento.Text = .TipoTreinamento
                        lblFormaTreinamento.Caption = oModObj.CR_fGetDescrCarac("FORMATRN", txFormaTreinamento.Text)
                        lblMetodoTecnica.Caption = oModObj.CR_fGetDescrCarac("METODTEC", txMetodoTreinamento.Text)
                        lblTipoTreinamento.Caption = oModObj.CR_fGetDescrCarac("TIPOTRN", txTipoTreinamento.Text)
                        txcodTreiCap.Text = .codTreiCap
                        lblCodTreiCap.Caption = oModObj.CR_fGetDescrCarac("TRCAEXSI", txcodTreiCap.Text)
                        ' Values 1 to 3 select the matching option; any other value clears all
                        ' three.
                        If .modTreiCap = 1 Then
                            opModTreiCap(0).Value = True
                        ElseIf .modTreiCap = 2 Then
                            opModTreiCap(1).Value = True
                        ElseIf .modTreiCap = 3 Then
                            opModTreiCap(2).Value = True
                        Else
                            opModTreiCap(0).Value = False
                            opModTreiCap(1).Value = False
                            opModTreiCap(2).Value = False
                        End If
                        If .tpTreiCap = 1 Then
                            opTpTreiCap(0).Value = True
                        ElseIf .tpTreiCap = 2 Then
                            opTpTreiCap(1).Value = True
                        ElseIf .tpTreiCap = 3 Then
                            opTpTreiCap(2).Value = True
                        ElseIf .tpTreiCap = 4 Then
                            opTpTreiCap(3).Value = True
                        ElseIf .tpTreiCap = 5 Then
                            opTpTreiCap(4).Value = True
                        Else
                            opTpTreiCap(0).Value = False
                            opTpTreiCap(1).Value = False
                            opTpTreiCap(2).Value = False
                            opTpTreiCap(3).Value = False
                            opTpTreiCap(4).Value = False
                        End If

                        ' The stored period is used directly as the list index.
                        cbPeriodicidadeVencimento.ListIndex = .PeriodicidadeVencimento

                        optTipo(0).Enabled = True
                        optTipo(1).Enabled = True
                        ' The code is the record's key, so it is locked once the course is stored.
                        txCdCurso.Enabled = False

                        SSTab1.TabEnabled(1) = True
                        SSTab1.TabEnabled(2) = True

                        ' From here on, Salva updates instead of inserting.
                        lfModoEdicao = 0
                    End If
                End With
        End Select
Sai:
        ' Reached both after a read and after an error, so lfLoading never stays True after the
        ' Case Else branch.
        lfLoading = False

        Me.MousePointer = 0
        Exit Sub
TrataErro:
        Dim liRet As Short
        liRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Sai
    End Sub

    ''' <summary>
    ''' Dispatches on the index cmdPlist gave PL1. When Status is False nothing is taken and only
    ''' the pointer is reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        'Faz a mudança de acordo com a picklist selecionada
        If Status = False Then
            MousePointer = 0
            Exit Sub
        End If
        Dim li_result As Short
        Select Case Indice
            Case 0

                ' In required mode the picked course also becomes lblCursoR, so CodCursoRequerido
                ' and CodCursoAlternativo below are the same code.
                txPRCodCurso.Text = PL1.Retorno1
                If Requerido = True Then
                    lblCursoR.Caption = txPRCodCurso.Text
                End If

                MousePointer = 11
                ' A result of 1 shows message 489 and saves nothing, and -1 does nothing. Any
                ' other value saves the row with Ordem 0 for a required course and 1 for an
                ' alternative.
                li_result = oPreReq.JaExiteCurso(txPRCodCurso.Text)
                If li_result = 1 Then
                    li_result = oErr.CR_Msg(489, 16, "Salva")
                ElseIf li_result <> -1 Then
                    With oPreReq
                        .CodEmpresa = P_EmpCurso
                        .CodCurso = txCdCurso.Text
                        .Ordem = IIf(Requerido = True, 0, 1)
                        .CodCursoRequerido = lblCursoR.Caption

                        .CodCursoAlternativo = txPRCodCurso.Text
                        li_result = .BuscaChave()
                        Call .Salva(1)
                        ' Retorno above 2 is shown as a message number. 0 reloads the prerequisite
                        ' list and ends the prerequisite entry; 1 or 2 show nothing.
                        If oPreReq.Retorno > 2 Then
                            li_result = oErr.CR_Msg(oPreReq.Retorno, 16, "Salva")
                        ElseIf oPreReq.Retorno = 0 Then
                            Call sCarregaPreReq()
                            lfModoEdPR = 0
                        End If
                    End With
                End If
                '---------------------------------------------------------------------------------

            Case 1
                txCateg.Text = PL1.Retorno1
                lblCateg.Caption = PL1.Retorno2
            Case 2
                txArea.Text = PL1.Retorno1
                lblArea.Caption = PL1.Retorno2
            Case 3
                'Buscando as habilidades
                Dim oHabilCurso As oCursoHabilidad
                oHabilCurso = oCrsHab
                oHabilCurso.CodEmpresa = P_EmpCurso
                oHabilCurso.CodCurso = txCdCurso.Text
                oHabilCurso.CodHabilidade = PL1.Retorno1
                ' A new skill is stored with grade 0; the grade is set later through index 4 for
                ' the skill in lsCodHabil.
                oHabilCurso.NroGrau = 0

                li_result = oHabilCurso.BuscaChave()
                Call oHabilCurso.Salva(1)
                ' Same Retorno handling as for prerequisites, except that success reloads the
                ' skill list.
                If oHabilCurso.Retorno > 2 Then
                    li_result = oErr.CR_Msg(oHabilCurso.Retorno, 16, "Inclusão")
                ElseIf oHabilCurso.Retorno = 0 Then
                    Call sCarregaHabilids()
                End If
            Case 4
                With oCrsHab
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCdCurso.Text
                    ' The skill is the one held in lsCodHabil, and the picked value becomes its
                    ' grade, saved with Salva(2).
                    .CodHabilidade = lsCodHabil
                    .NroGrau = PL1.Retorno1
                    li_result = .BuscaChave()
                    Call .Salva(2)
                    If .Retorno > 2 Then
                        li_result = oErr.CR_Msg(.Retorno, 16, "Inclusão")
                    ElseIf .Retorno = 0 Then
                        Call sCarregaHabilids()
                    End If
                End With

            Case 5
                txFormaTreinamento.Text = PL1.Retorno1
                lblFormaTreinamento.Caption = PL1.Retorno2
            Case 6
                txMetodoTreinamento.Text = PL1.Retorno1
                lblMetodoTecnica.Caption = PL1.Retorno2
            Case 7
                txTipoTreinamento.Text = PL1.Retorno1
                lblTipoTreinamento.Caption = PL1.Retorno2
            Case 8
                txcodTreiCap.Text = PL1.Retorno1
                lblCodTreiCap.Caption = PL1.Retorno2
        End Select
        MousePointer = 0
    End Sub

    ''' <summary>
    ''' The pick-list error is shown, and the pointer is reset because PL1_Change will not run.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = 0
    End Sub

    ''' <summary>
    ''' Opening the prerequisite tab (1) or the skill tab (2) reloads that list from the database
    ''' and sets the toolbar to "00022".
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If SSTab1.Tab = 1 Then
            CRTBAR1.CR_SetBarra("00022")
            sCarregaPreReq()
        ElseIf SSTab1.Tab = 2 Then
            CRTBAR1.CR_SetBarra("00022")
            sCarregaHabilids()
        End If
    End Sub
End Class
