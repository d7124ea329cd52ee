Option Strict Off
Option Explicit On

''' <summary>
''' Edits the contact and education of the external instructor whose code fInstrutorEdita puts in
''' T_TRN.T_itrCodInstrutor. The record is read and saved whole through oInstrutor, so its other
''' fields keep their stored values. Only Save and Cancel act.
''' </summary>
Friend Class fInstrutorDados
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' While nonzero, the Change handlers leave the toolbar alone, so filling the fields from code
    ''' does not count as an edit.
    ''' </summary>
    Private lfLoading As Short
    Private lsUsrPrivInd As String = ""
    Private oInstr As oInstrutor = New oInstrutor

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI", "EDITA", "EXCLUI"

            Case "SALVA"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.tpPriv_ALTERA, 0) Then Exit Sub

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' The other fields still hold the values sMostraTela loaded.
                With oInstr
                    .EndEMail = txEMail.Text
                    .EndInternet = txInternet.Text
                    .formProf = txFormProf.Text
                    ' The résumé is stored in the same six pieces fInstrutorEdita uses.
                    .CurriculoBreve = Strings.Left(txCurriculo.Text, 250)
                    .CurriculoBreve1 = Mid(txCurriculo.Text, 251, 250)
                    .CurriculoBreve2 = Mid(txCurriculo.Text, 501, 250)
                    .CurriculoBreve3 = Mid(txCurriculo.Text, 751, 250)
                    .CurriculoBreve4 = Mid(txCurriculo.Text, 1001, 250)
                    .CurriculoBreve5 = Mid(txCurriculo.Text, 1251)
                    .Salva(2)

                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        oAudit.CR_Registra("Dados do Instrutor/Edita/Cód.:" & lblCodigo.Caption)
                        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)
                        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancela, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)
                    End If
                End With

            Case "CANCELA"

                ' Reloads the stored record, dropping what was typed.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancela, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)
                Call sMostraTela()

        End Select

TrataFim:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume TrataFim

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        Icon = FMDI.Icon

        Top = (VisualBasic6_Support.Screen6.Height - Height) / 2
        Left = (VisualBasic6_Support.Screen6.Width - Width) / 2

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        lblCodigo.Caption = T_TRN.T_itrCodInstrutor
        lblNome.Caption = T_TRN.T_itrNome

        lsUsrPrivInd = T_TRN.T_Priv.CadInstrut

        oInstr.BD = HSIS.BDConexao

        Call sMostraTela()

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.tbSalva) Then
            ' Answering yes saves and keeps the form open. Answering no closes without saving.
            If oErr.CR_Msg(1, 36, "Dados do Instrutor") = vbYes Then
                Cancel = -1
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbSalva)
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    Private Sub sMostraTela()

        On Error GoTo TrataErro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        lfLoading = -1

        With oInstr
            .CodEmpresa = P_EmpCurso
            .CodInstrutor = lblCodigo.Caption
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                txEMail.Text = .EndEMail
                txInternet.Text = .EndInternet
                txFormProf.Text = .formProf
                txCurriculo.Text = .CurriculoBreve & .CurriculoBreve1 & .CurriculoBreve2 & .CurriculoBreve3 & .CurriculoBreve4 & .CurriculoBreve5
            End If
        End With

TrataFim:
        lfLoading = 0
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da tela")
        Resume TrataFim

    End Sub

    ''' <summary>
    ''' Typing in any field enables Save and Cancel, outside a load.
    ''' </summary>
    Private Sub sAlterou()
        If lfLoading = 0 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancela, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        End If
    End Sub

    Private Sub txCurriculo_Change() Handles txCurriculo.Change
        Call sAlterou()
    End Sub

    Private Sub txEMail_Change() Handles txEMail.Change
        Call sAlterou()
    End Sub

    Private Sub txFormProf_Change() Handles txFormProf.Change
        Call sAlterou()
    End Sub

    Private Sub txInternet_Change() Handles txInternet.Change
        Call sAlterou()
    End Sub

End Class
