' Edits or adds the hour load and value of one HABILID pick-list item within a plan, version and
' revision taken from the T_pcp globals, saving through oVlrCap. Form_Load reads T_ModoOperacao: 0
' loads the existing record into the boxes, any other value starts empty for insertion.
' lfModoEdicao (2 edit, 1 insert) is passed to Salva. Change handlers enable the toolbar save
' button only after loading, and QueryUnload uses that button's state to offer saving before
' closing. A successful save sets T_Retorno True and unloads the form.
Partial Friend Class fPlanoCapCustoHCEDita
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Shared by Form_Load, which sets its connection and loads the record, and by the SALVA
    ''' branch, which fills and saves it.
    ''' </summary>
    Dim oVlrCap As New oPlnCapValores

    ''' <summary>
    ''' True only while Form_Load fills the boxes, so their Change handlers do not enable save for
    ''' loaded data.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' 1 means insert and 2 means edit. It goes to Salva, and becomes 2 after a successful save.
    ''' </summary>
    Dim lfModoEdicao As Short

    ''' <summary>
    ''' The hourglass set here is reset by PL1_Change or PL1_TrapError, not by this sub.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            .Tipo = CRPLst80.crEnumTipoPickList.crPickPadrao
            .Titulo = "Habil./Conhecimentos"
            .Sql = "HABILID"

            .Ativa()
        End With
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        ' Only SAI and SALVA do anything; the other keys fall through to Saida.
        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"

            Case "INCLUI"

            Case "EXCLUI"

            Case "CANCELA"

            Case "IMPRIME"

            Case "SALVA"

                ' Checks run in this order: code, then value, then hours. Each failure shows a
                ' message, focuses the field and exits before the hourglass is set.
                If Trim(txCodHabil.Text) = "" Then

                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    cmdPlist.SetFocus()
                    Exit Sub

                End If


                If Not VBLibrary.VB6Methods.IsNumeric6(txValor.Text) Then

                    Call CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                    txValor.SetFocus()
                    Exit Sub

                End If

                If Not VBLibrary.VB6Methods.IsNumeric6(txQH.Text) Then

                    Call CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                    txQH.SetFocus()
                    Exit Sub

                End If


                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


                With oVlrCap
                    'chave CodEmpresa, CodPlanoCapacitacao,Versao,Revisao,codhabilconhecimento
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodPlanoCapacitacao = T_pcpCodPlano
                    .Versao = T_pcpVersao
                    .Revisao = T_pcpRevisao
                    .CodHabilConhecimento = txCodHabil.Text

                    .CargaHoraria = txQH.Text
                    .VALOR = txValor.Text


                    Dim lfInclui As Short

                    ' The key fields are set before BuscaChave and Salva are called.
                    lfInclui = .BuscaChave()

                    .Salva(lfModoEdicao)

                    ' A Retorno above 2 is shown as a message number and 0 means success. A
                    ' Retorno of 1 or 2 leaves the form open with no message.
                    If .Retorno > 2 Then

                        Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Crítica")

                    ElseIf .Retorno = 0 Then

                        ' Disabling save first stops Form_QueryUnload from asking again during the
                        ' Unload6 below.
                        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crDesativado)


                        lfModoEdicao = 2

                        T_Retorno = True
                        VBLibrary.VB6Methods.Unload6(Me)
                        Exit Sub

                    End If
                End With

        End Select

Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub


TrataErro:

        ' Any runtime error is shown, then Saida restores the mouse pointer.
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        ' Centres the form on FMDI; for example, an FMDI height of 9000 and a form height of 3000
        ' give Top = 3000.
        Me.Top = (CR77LibView.FMDI.Height - Me.Height) / 2
        Me.Left = (CR77LibView.FMDI.Width - Me.Width) / 2

        Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        Call CRTBAR1.CR_SetBarra("0000002")


        With oVlrCap
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With


        T_Retorno = False

        ' 0 selects edit mode; any other value selects insert.
        If T_ModoOperacao = 0 Then
            'adEdita
            Me.Caption = "Edita Custo da Habil./Conhecimento"
            lfLoading = True
            lfModoEdicao = 2

            ' The pick list is locked in edit mode, so the key item cannot change.
            cmdPlist.Enabled = False

            With oVlrCap
                'chave CodEmpresa, CodPlanoCapacitacao,Versao,Revisao,codhabilconhecimento
                .CodEmpresa = CR77Lib.P_EmpCurso
                .CodPlanoCapacitacao = T_pcpCodPlano
                .Versao = T_pcpVersao
                .Revisao = T_pcpRevisao

                .CodHabilConhecimento = T_pcpCodHabil

                .TotalSet = False

                .MontaSet()

                ' If Retorno is not 0, the boxes stay empty.
                If .Retorno = 0 Then
                    txCodHabil.Text = .CodHabilConhecimento
                    txDenom.Text = .Denominacao
                    txQH.Text = .CargaHoraria
                    ' Shows the value with thousands grouping and two decimals, so 1234.5 becomes
                    ' 1,234.50 under the current locale separators.
                    txValor.Text = VBLibrary.VB6Methods.Format6(.VALOR, "#,##0.00", 0, 0)
                End If
            End With

            lfLoading = False


        Else
            'adInclui
            Me.Caption = "Inclui Custo da Habil./Conhecimento"
            lfModoEdicao = 1


        End If
    End Sub

    ''' <summary>
    ''' Runs only when save is still enabled. A reply other than 6 (Yes) closes the form without
    ''' saving and with T_Retorno False. A Yes cancels this unload and clicks save, which unloads
    ''' the form itself on success.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        Dim ret As Short

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalva) Then
            ret = CR77Lib.oErr.CR_Msg(1, 36, "Saída")

            If ret <> 6 Then
                T_Retorno = False

                Exit Sub
            Else
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
            End If
        End If
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A Status of False leaves the boxes unchanged.
        If Status Then
            txCodHabil.Text = PL1.Retorno1
            txDenom.Text = PL1.Retorno2

        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crAtivado)
        End If
    End Sub

    Private Sub txQH_Change() Handles txQH.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crAtivado)
        End If
    End Sub

    Private Sub txQH_KeyPress(ByRef KeyAscii As Short) Handles txQH.KeyPress
        If KeyAscii = 13 Then
            'chr(13)
            KeyAscii = 0
        End If

        ' Decimal separators are dropped, so typed hours stay whole numbers; Enter is swallowed as
        ' well.
        If KeyAscii = 46 Or KeyAscii = 44 Then
            'chr(46) = "."    ,   chr(44) = ","
            KeyAscii = 0
        End If
    End Sub

    Private Sub txValor_Change() Handles txValor.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crAtivado)
        End If
    End Sub

    Private Sub txValor_KeyPress(ByRef KeyAscii As Short) Handles txValor.KeyPress
        If KeyAscii = 13 Then
            'chr(13)
            KeyAscii = 0
        End If

        ' A typed period becomes a comma, so the value is always typed with a comma as the decimal
        ' mark.
        If KeyAscii = 46 Then
            'chr(46) = "."
            KeyAscii = 44
        End If
    End Sub
End Class
