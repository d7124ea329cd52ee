' Maintains a table of question groups: code and name pairs listed in a grid and edited in a frame
' below it. Form_Load wires the shared record object to the connection and fills the grid through
' sMostraTela. A grid click loads a row for editing. Toolbar buttons then insert, save or delete
' through that same object, and each success writes an audit line. CANCELA returns the form to
' read mode: it clears the fields, disables the frame, and leaves only Inclui enabled.
Imports CRSegMgr80
Imports CRToolBar80
Imports VBLibrary

Friend Class f77AvalEficGrpQuestao
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Single record object shared by every routine. Loading the grid walks it row by row and
    ''' overwrites CodGrupo and Denominacao, so save and delete set CodGrupo from the text box again
    ''' before acting.
    ''' </summary>
    Dim oGrpQst As New o77AvalEficGrupoQuestao

    ''' <summary>
    ''' 0 is read mode, set by CANCELA. 1 is insert, set by INCLUI. 2 is edit, set by a grid click.
    ''' Salva receives this value, and the audit text says "Inclui" only for 1.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' While true, fields are being filled by code, so txDenom_Change does not enable Salva and
    ''' Cancela.
    ''' </summary>
    Private lfLoading As Boolean

    Private Sub sLimpaTela()

        lfLoading = True
        Me.txCodGrupo.Text = ""
        Me.txDenom.Text = ""

        Me.frEdicao.Enabled = False
        Me.frEdicao.Caption = "<< >>"

        lfLoading = False

    End Sub

    ''' <summary>
    ''' Dispatches on the button key. Every path that reaches Trata_Saida, including errors,
    ''' restores the default cursor.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Dim SQL As String = ""

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(T_TRN.T_Priv.AvalEficQst, crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub

                Me.lfModoEdicao = 1

                Me.frEdicao.Enabled = True
                Me.frEdicao.Caption = "Inclusão"
                Me.txCodGrupo.Text = ""
                ' In insert mode the code can be typed; in edit mode the grid click locks it, so
                ' an existing key is not changed.
                Me.txCodGrupo.Enabled = True
                Me.txDenom.Text = ""

                Me.txCodGrupo.SetFocus()

            Case "EDITA"

            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(T_TRN.T_Priv.AvalEficQst, crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub

                Dim lAux As Short
                Dim MsgRet As Short

                ' These checks exit before the hourglass is set, so no cursor needs restoring.
                If Trim(Me.txCodGrupo.Text) = "" Then
                    MsgRet = oErr.CR_Msg(24, 16, "Crítica")
                    Me.txCodGrupo.SetFocus()
                    Exit Sub

                ElseIf Trim(Me.txDenom.Text) = "" Then
                    MsgRet = oErr.CR_Msg(152, 16, "Crítica")
                    Me.txDenom.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With Me.oGrpQst
                    .CodGrupo = Me.txCodGrupo.Text
                    .Denominacao = Me.txDenom.Text

                    lAux = .BuscaChave()
                    .Salva(Me.lfModoEdicao)

                    ' A Retorno above 2 is passed to CR_Msg as a message code and the form stays
                    ' in its current mode; any lower value counts as success.
                    If .Retorno > 2 Then
                        MsgRet = oErr.CR_Msg(.Retorno, 16, "Salva")
                    Else
                        oAudit.CR_Registra("Ficha Aval. Eficácia Treinamento/Grupo de Questões/" & If(Me.lfModoEdicao = 1, "Inclui", "Edita") & "/Grupo: " & Me.txCodGrupo.Text)
                        Me.sMostraTela()
                        ' The grid is reloaded before Cancela clears the fields and resets the
                        ' toolbar, so the saved row shows immediately.
                        Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                    End If

                End With
            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(T_TRN.T_Priv.AvalEficQst, crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub

                Dim MsgRet As Short
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                'Verifica se existe questões associadas ao grupo
                SQL = "SELECT eqsCodQuestao FROM TRN_AVALEFIC_QUESTAO"
                ' Single quotes in the code are doubled. For example, A'B becomes A''B, keeping
                ' the string literal intact.
                SQL &= " WHERE eqsCodGrupo='" & Replace(Me.txCodGrupo.Text, "'", "''") & "'"
                ' A nonzero result means questions still reference this group. The routine jumps
                ' straight to cursor restore and deletes nothing.
                If oModObj.CR_fNaoPodeExcluir(SQL, "Cadastro de Questões") <> 0 Then GoTo Trata_Saida

                'Exclui o grupo
                MsgRet = oErr.CR_Msg(12, 292, "Confirmação")
                ' Only a confirmation result of 6 goes on to delete.
                If MsgRet = 6 Then

                    With Me.oGrpQst
                        .CodGrupo = Me.txCodGrupo.Text
                        .Exclui()

                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Ficha Aval. Eficácia Treinamento/Grupo de Questões/Exclui/Grupo: " & Me.txCodGrupo.Text)
                            Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                            Me.sMostraTela()
                        End If
                    End With
                End If

            ' Also triggered by code after a save or delete, and by a click on an empty grid row.
            Case "CANCELA"

                ' Modo leitura
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBExclui, crEnumTBBotaoStatus.crTBInabilitado)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBInabilitado)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBInabilitado)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBEdita, crEnumTBBotaoStatus.crTBInabilitado)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBInclui, crEnumTBBotaoStatus.crTBHabilitado)
                Me.lfModoEdicao = 0

                Call Me.sLimpaTela()

        End Select

Trata_Saida:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Shows the error, then resumes at Trata_Saida so the cursor is reset.
Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Saida

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        Me.Top = 45
        Me.Left = 45

        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar())
        ' The text is passed to the toolbar as given.
        Me.CRTBAR1.CR_SetBarra("1222200")
        With Me.oGrpQst
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With Me.grGrupo
            .FixedCols = 0
            .FixedRows = 1
            .Cols = 2
            ' The number of visible rows comes from the grid height. For example, a height of 2300
            ' gives 10 rows, header included.
            .Rows = .Height / 230

            .Row = 0
            .Col = 0
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 450
            .Text = "Cód."

            .Col = 1
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            ' Column 1 fills what column 0 leaves. For example, a width of 5000 gives 5000 - 450 -
            ' 330 = 4220.
            .ColWidth(1) = .Width - 450 - 330
            .Text = "Denominação"

        End With
        Me.sMostraTela()
    End Sub

    ''' <summary>
    ''' Reloads every group into the grid. Each loop step copies the record's current values into
    ''' row i and then advances with LeProximo. The loop ends when Retorno is nonzero.
    ''' </summary>
    Private Sub sMostraTela()
        On Error GoTo Trata_Erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Cutting to one row drops old data rows. Setting the height-based count again restores
        ' blank rows.
        Me.grGrupo.Rows = 1
        Me.grGrupo.Rows = Me.grGrupo.Height / 230
        With Me.oGrpQst
            .TotalSet = True
            .OrdemSet = 0
            .MontaSet()

            Dim i As Short = 1
            Do While .Retorno = 0
                With Me.grGrupo
                    .Row = i
                    .Col = 0
                    .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = Me.oGrpQst.CodGrupo
                    .Col = 1
                    .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = Me.oGrpQst.Denominacao
                End With
                i = i + 1
                ' Grows the grid one row ahead. With 10 rows (indices 0–9), after filling row 9, i
                ' becomes 10, so Rows becomes 11.
                If i > Me.grGrupo.Rows - 1 Then Me.grGrupo.Rows = i + 1
                .LeProximo()
            Loop
        End With

Trata_Saida:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume Trata_Saida

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

    End Sub

    ''' <summary>
    ''' Uses the currently selected row. An empty code cell means a blank row, so the form resets to
    ''' read mode.
    ''' </summary>
    Private Sub grGrupo_Click() Handles grGrupo.Click

        With Me.grGrupo
            .Col = 0
            If .Text = "" Then
                Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
            Else
                ' The flag keeps these assignments from enabling Salva and Cancela; only a later
                ' user edit of the name does that.
                lfLoading = True

                Me.txCodGrupo.Text = .Text

                .Col = 1
                Me.txDenom.Text = .Text

                lfLoading = False

                Me.lfModoEdicao = 2

                Me.frEdicao.Enabled = True
                Me.frEdicao.Caption = "Edição"
                Me.txCodGrupo.Enabled = False

                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBExclui, crEnumTBBotaoStatus.crTBHabilitado)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBEdita, crEnumTBBotaoStatus.crTBHabilitado)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Any real edit of the name enables Salva and Cancela.
    ''' </summary>
    Private Sub txDenom_Change() Handles txDenom.Change
        'Se estiver em processo de carregamento, não executa o código
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBHabilitado)
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBHabilitado)
        End If

    End Sub
End Class
