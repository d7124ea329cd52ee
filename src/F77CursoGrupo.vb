' Maintains course groups (a code and a denomination per group) through a grid, a toolbar and an
' edit frame, with every database read and write going through the shared oCrsGrp object, whose
' Retorno of 0 marks success or a record found. The grid's click handlers store the selected code
' in sCodGrupoCurso, which the edit, delete and linking actions then use. Edit and insert open the
' frame; save or cancel closes it, and a successful save or delete reloads the grid through
' smostragrid. lfLoading is raised while the code fills the text boxes, so their Change handlers
' do not enable the toolbar buttons.
Imports VB = Microsoft.VisualBasic
Friend Class f77CursoGrupo
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Reused for listing, single-record loading, saving and deleting, so each use sets CodEmpresa
    ''' and its keys again before calling.
    ''' </summary>
    Dim oCrsGrp As New o77CursoGrupo
    Dim lsUsrPrivInd As String = ""
    Dim lTotReg As Integer
    ''' <summary>
    ''' 1 for insert and 0 for edit; passed to Salva and used to pick the audit verb.
    ''' </summary>
    Dim lfModoEdicao As Short
    Dim lfLoading As Boolean
    Dim tabela As String = ""
    Dim Sql As String = ""
    ''' <summary>
    ''' Order for the listing: 0 by code, 1 by name, set by the ORDCOD and ORDNOME buttons.
    ''' </summary>
    Dim iOrdem As Short
    Dim sCodGrupoCurso As String = ""

    Private Sub cmdVcCursos_Click() Handles cmdVcCursos.Click
        ' Opens the linking form modally, so the lines after it run only once that form closes;
        ' the button then stays disabled until a row is clicked again.
        Me.MousePointer = 11
        f77CursoGrupoVinc.Show(1, Nothing)
        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbrFechar)
        cmdVcCursos.Enabled = False
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        Me.MousePointer = 0
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        ' Every branch that does not exit early falls through to Sair, which restores the mouse
        ' pointer.
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                lfModoEdicao = 0
                sSetTelaOperacao("ON", "Edição")
                Me.grArea.Enabled = False
                ' The code comes from sCodGrupoCurso, which a grid click or double-click must
                ' already have set.
                sBuscaGrupoCurso()
                Me.CRTBAR1.CR_SetBarra("221210022")
            Case "INCLUI"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priv_Incluir, 0) = False Then Exit Sub
                sSetTelaOperacao("ON", "Inclusão")
                Me.CRTBAR1.CR_SetBarra("222210022")
                lfModoEdicao = 1
                Me.grArea.Enabled = False
                Me.txCodCursoGrupo.Text = ""
                Me.txCodCursoGrupo.Enabled = True
                Me.txCodCursoGrupo.SetFocus()
                Me.txDenomCursoGrupo.Text = ""
                Me.CRTBAR1.CR_SetBarra("222210022")
            Case "EXCLUI"
                ' If the delete is refused or fails, the jump skips the toolbar reset below.
                If Not fExcluiGrupoCurso() Then GoTo SAI_Exclui
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbrFechar)
SAI_Exclui:
            Case "SALVA"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priv_Incluir, 0) = False Then Exit Sub
                ' Both fields are required; an empty one shows a message and returns focus to it
                ' without saving.
                If Trim(txCodCursoGrupo.Text) = "" Then
                    Call oErr.CR_Msg(13, 16, "Crítica")
                    txCodCursoGrupo.SetFocus()
                    Exit Sub
                End If

                If Trim(txDenomCursoGrupo.Text) = "" Then
                    Call oErr.CR_Msg(14, 16, "Crítica")
                    txDenomCursoGrupo.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = 11

                T_CodGrupoCurso = Me.txCodCursoGrupo.Text

                With oCrsGrp
                    .CodEmpresa = P_EmpCurso
                    .CodCursoGrupo = T_CodGrupoCurso
                    .Denominacao = Me.txDenomCursoGrupo.Text
                    .Salva(lfModoEdicao)
                    If .Retorno = 0 Then
                        ' For insert of code X this records "Grupo Cursos/Inclui/Código: X".
                        oAudit.CR_Registra("Grupo Cursos/" & If(lfModoEdicao = 1, "Inclui/", "Edita/") _
                                           & "Código: " & T_CodGrupoCurso)
                        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbrFechar)
                        sSetTelaOperacao("OFF")
                        lfModoEdicao = 0
                        Call smostragrid()
                    End If
                End With
            Case "CANCELA"
                Me.CRTBAR1.CR_SetBarra("122220011")
                lfModoEdicao = 0
                sSetTelaOperacao("OFF")
                Me.grArea.Enabled = True
            Case "ORDCOD"
                iOrdem = 0
                Call smostragrid()
            Case "ORDNOME"
                iOrdem = 1
                Call smostragrid()
        End Select

Sair:
        Me.MousePointer = 0

        Exit Sub
TrataErro:
        Dim iResp As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume Sair
    End Sub

    Private Function fExcluiGrupoCurso() As Boolean

        On Error GoTo TrataErro
        Dim sCmd As String = ""

        ' Starts as False so that any early exit reports that nothing was deleted.
        fExcluiGrupoCurso = False

        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priv_Excluir, 0) Then Exit Function

        ' Reads the code from column 0 of the grid's current row, not from the edit frame.
        Me.grArea.Col = 0
        sCodGrupoCurso = Me.grArea.Text

        'Checagem de belongs para tabelas dependentes
        sCmd = "SELECT CodCurso FROM TRN_CURSO_GRUPO_VINC WHERE "
        ' Single quotes are doubled for the SQL literal, so a code A'B is sent as 'A''B'; any
        ' linked course found by this query stops the delete.
        sCmd = sCmd & " CodCursoGrupo='" & Replace(sCodGrupoCurso, "'", "''") & "'"

        If oModObj.CR_fNaoPodeExcluir(sCmd, "Vínculo. Grupo de Cursos") Then Exit Function
        'Fim da checagem de belongs

        If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
            ' From here on errors are skipped instead of being routed to TrataErro.
            On Error Resume Next
            Me.MousePointer = 11

            With oCrsGrp
                .CodEmpresa = P_EmpCurso
                .CodCursoGrupo = sCodGrupoCurso
                .Exclui()
                If .Retorno = 0 Then
                    oAudit.CR_Registra("Grupo Cursos/Exclui/" & "Código: " & sCodGrupoCurso)
                    Call smostragrid()
                Else
                    ' A nonzero Retorno from Exclui leaves the function returning False.
                    GoTo Sair
                End If
            End With
        End If

        fExcluiGrupoCurso = True
Sair:
        Me.MousePointer = 0
        Exit Function
TrataErro:
        fExcluiGrupoCurso = False
        Resume Sair

    End Function

    Private Sub smostragrid()

        On Error GoTo TrataErro
        Dim lIndex As Short

        Me.MousePointer = 11

        'rotina que mostra o que foi incluido
        Call grArea.Clear()
        ' Clear also wipes the header row, so the titles are written again before the data.
        Call sMontaCabecgrArea()

        With oCrsGrp
            .CodEmpresa = P_EmpCurso
            ' TotalSet True asks for every group of the company, read one record at a time with
            ' LeProximo until Retorno is nonzero.
            .TotalSet = True
            .OrdemSet = iOrdem
            .MontaSet()
            If .Retorno = 0 Then
                ' Data starts at row 1 because row 0 holds the header.
                lIndex = 1
                While .Retorno = 0
                    Me.grArea.Row = lIndex
                    Me.grArea.Col = 0
                    Me.grArea.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    Me.grArea.Text = .CodCursoGrupo
                    Me.grArea.Col = 1
                    Me.grArea.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    Me.grArea.Text = .Denominacao

                    lIndex = lIndex + 1
                    ' Keeps one blank row below the data: with 20 rows, writing row 19 makes
                    ' lIndex 20, which is above 19, so Rows becomes 21.
                    If lIndex > grArea.Rows - 1 Then
                        grArea.Rows = lIndex + 1
                    End If

                    .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                End While
            End If
        End With
SAI:
        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbrFechar)
        Me.MousePointer = 0
        Exit Sub
TrataErro:
        Dim iResp As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
        ' A reply of 5 from the error dialog resumes at the statement after the error; any other
        ' reply abandons the load.
        If iResp = 5 Then Resume Next
        Resume SAI

    End Sub

    Private Sub sMontaCabecgrArea()
        With grArea
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
        End With

    End Sub

    Private Sub sBuscaGrupoCurso()

        On Error Resume Next
        Me.txCodCursoGrupo.Text = sCodGrupoCurso
        Me.txCodCursoGrupo.Enabled = False
        lfLoading = True
        With oCrsGrp
            .CodEmpresa = P_EmpCurso
            .CodCursoGrupo = sCodGrupoCurso
            ' TotalSet False loads only the group whose code was set, and its denomination fills
            ' the frame.
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                Me.txDenomCursoGrupo.Text = .Denominacao
            End If
        End With

        lfLoading = False
    End Sub
    Private Sub sSetTelaOperacao(ByVal pModo As String, Optional ByVal pTitulo As String = "")

        ' The linking button is disabled on both paths; only a later grid click re-enables it.
        Me.cmdVcCursos.Enabled = False
        If pModo = "ON" Then
            Me.frEdicao.Caption = pTitulo
            Me.frEdicao.Visible = True
            Me.frEdicao.ZOrder(0)
        Else
            ' Clearing the boxes with lfLoading raised keeps their Change handlers from enabling
            ' buttons.
            lfLoading = True
            Me.frEdicao.Caption = "<>"
            Me.frEdicao.Visible = False
            Me.txCodCursoGrupo.Text = ""
            txDenomCursoGrupo.Text = ""
            grArea.Col = 0
            grArea.ColSel = 0
            lfLoading = False
        End If
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        On Error GoTo TrataErro

        Me.Icon = FMDI.Icon
        lsUsrPrivInd = T_Priv.CadCurso
        iOrdem = 0

        CRTBAR1.CR_SetBarra("102220011")
        Call CR_s76CenterForm(Me)

        With oCrsGrp
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With grArea
            .Cols = 2
            ' Sizes the grid to its visible height, 230 units per row, so a height of 4600 gives
            ' 20 rows.
            .Rows = CInt(.Height / 230)
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 1500
            .ColWidth(1) = 6100
        End With
        ' For this customer ID the captions are changed; "&&" in a label shows a single ampersand.
        If HSIS.CustomID = "CST0068" Then
            Me.Caption = "Grupos de Ação de T&D"
            lblTit.Caption = "Cadastro de Grupos de Ação de T&&D"
            lblTitDesc.Caption = "Manutenção dos Grupos de Ação de T&&D."
            cmdVcCursos.Caption = "Vinculação Ação de T&&D"
        End If

        Call smostragrid()

        Exit Sub
TrataErro:
        Dim iResp As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, tabela, 0)
        Me.MousePointer = 0
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' The Cancel button being active means an edit or insert is open; if the user confirms,
        ' that edit is cancelled and the form stays open.
        If Me.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crtbrCancelar) Then
            If oErr.CR_Msg(1, 36, "Aviso") = vbYes Then
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbrCancelar)
                Cancel = True
            End If
        End If
        Exit Sub
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = 11
        oCrsGrp = Nothing
        Me.MousePointer = 0

    End Sub

    Private Sub sLimpaTela()

        On Error Resume Next
        Me.MousePointer = 11

        lfLoading = True
        lfModoEdicao = 0
        txCodCursoGrupo.Text = ""
        txDenomCursoGrupo.Text = ""

        lfLoading = False
        Me.MousePointer = 0
    End Sub

    Private Sub grArea_Click() Handles grArea.Click
        With grArea
            .Col = 0
            ' A click on a blank row clears the selection and disables the linking button.
            If Trim(.Text) = "" Then
                sCodGrupoCurso = ""
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbrFechar)
                cmdVcCursos.Enabled = False
            Else
                sCodGrupoCurso = .Text
                ' The code and denomination are copied to the T_ globals before the linking button
                ' is enabled.
                T_CodGrupoCurso = sCodGrupoCurso
                .Col = 1
                T_DenomGrupoCurso = .Text
                Me.CRTBAR1.CR_SetBarra("111210022")
                cmdVcCursos.Enabled = True
                .Col = 0
                ' Extends the selection to the last column so the whole row is highlighted.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub grArea_DblClick() Handles grArea.DblClick
        With grArea
            .Col = 0
            If Trim(.Text) = "" Then
                sCodGrupoCurso = ""
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbrFechar)
                cmdVcCursos.Enabled = False
            Else
                ' Stores the code and then clicks the toolbar's Edit button, so editing starts
                ' directly on the double-clicked row.
                sCodGrupoCurso = grArea.Text
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbrEditar)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub txCodCursoGrupo_Change() Handles txCodCursoGrupo.Change
        ' Edits typed by the user enable Cancel and Close; changes made by code while lfLoading is
        ' set do not.
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbrCancelar, CRToolBar80.crEnumTBBotaoStatus.crtbstEnabled)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbrFechar, CRToolBar80.crEnumTBBotaoStatus.crtbstEnabled)
        End If
    End Sub

    Private Sub txDenomCursoGrupo_Change() Handles txDenomCursoGrupo.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbrCancelar, CRToolBar80.crEnumTBBotaoStatus.crtbstEnabled)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crtbrFechar, CRToolBar80.crEnumTBBotaoStatus.crtbstEnabled)
        End If
    End Sub
End Class
