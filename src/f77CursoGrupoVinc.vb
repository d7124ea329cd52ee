Option Strict Off
Option Explicit On

''' <summary>
''' Links courses to the course group chosen in f77CursoGrupo (T_TRN.T_CodGrupoCurso). The left
''' list holds the company's courses that belong to no group and the right list the group's
''' courses; the buttons move the selected course across and Save writes the changes to
''' TRN_CURSO_GRUPO_VINC. A link is keyed by company and course, so a course belongs to one group at
''' most and courses of other groups are not offered.
''' </summary>
Friend Class f77CursoGrupoVinc
    Inherits VBLibrary.VB6Form

    Private lsUsrPrivInd As String = ""
    Private oCrs As New o76TrnCursos
    Private oVinc As New o77CursoGrupoVinc
    ''' <summary>
    ''' Codes of the courses linked to the group when the lists were loaded. Save links what is
    ''' new on the right and unlinks what left it.
    ''' </summary>
    Private lcVinculados As New System.Collections.Generic.List(Of String)

    Private Sub cmdDesvincula_Click() Handles cmdDesvincula.Click
        Call sMoveCurso(lstVinc, lstNaoVinc)
    End Sub

    Private Sub cmdVincula_Click() Handles cmdVincula.Click
        Call sMoveCurso(lstNaoVinc, lstVinc)
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Dim i As Short
        Dim lsCodCurso As String = ""

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI", "EDITA", "EXCLUI"

            Case "SALVA"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priv_Incluir, 0) Then Exit Sub

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oVinc
                    .CodEmpresa = P_EmpCurso
                    .CodCursoGrupo = T_TRN.T_CodGrupoCurso
                    ' Exclui then removes the course only from this group.
                    .TotalSet = False

                    For i = 0 To lstVinc.ListCount - 1
                        lsCodCurso = fCodCurso(lstVinc.List(i))
                        If Not lcVinculados.Contains(lsCodCurso) Then
                            .CodCurso = lsCodCurso
                            .Salva(1)
                            If .Retorno <> 0 Then GoTo TrataFim
                        End If
                    Next i

                    For i = 0 To lstNaoVinc.ListCount - 1
                        lsCodCurso = fCodCurso(lstNaoVinc.List(i))
                        If lcVinculados.Contains(lsCodCurso) Then
                            .CodCurso = lsCodCurso
                            .Exclui()
                            If .Retorno <> 0 Then GoTo TrataFim
                        End If
                    Next i
                End With

                oAudit.CR_Registra("Grupo Cursos/Vinculação/Código: " & T_TRN.T_CodGrupoCurso)
                Call sMostraCursos()

            Case "CANCELA"

                Call sMostraCursos()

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

        Me.Icon = FMDI.Icon
        Call CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        lblGrupo.Caption = T_TRN.T_CodGrupoCurso & " - " & T_TRN.T_DenomGrupoCurso

        lsUsrPrivInd = T_TRN.T_Priv.CadCurso

        oCrs.BDConexao = HSIS.BDConexao
        oCrs.BDClasse = HSIS.BDClasse
        oVinc.BDConexao = HSIS.BDConexao
        oVinc.BDClasse = HSIS.BDClasse

        Call sMostraCursos()

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.tbSalva) Then
            ' Answering yes saves and keeps the form open. Answering no closes without saving.
            If oErr.CR_Msg(1, 36, "Vinculação de Cursos") = vbYes Then
                Cancel = -1
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbSalva)
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Items read "code - title", as sMostraCursos adds them.
    ''' </summary>
    Private Function fCodCurso(ByVal pItem As String) As String
        fCodCurso = Strings.Left(pItem, InStr(pItem, " - ") - 1)
    End Function

    ''' <summary>
    ''' Fills the right list with the group's courses and the left list with the courses of no
    ''' group, and leaves nothing to save.
    ''' </summary>
    Private Sub sMostraCursos()

        On Error GoTo TrataErro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        lstVinc.Clear()
        lstNaoVinc.Clear()
        lcVinculados.Clear()

        With oCrs
            .CodEmpresa = P_EmpCurso
            .CodCursoGrupo = T_TRN.T_CodGrupoCurso
            ' Habilitado 0 lists disabled courses too; each loaded row overwrites it.
            .Habilitado = 0
            .TotalSet = True
            .OrdemSet = True
            .MontaSet(0, "")
            Do While .Retorno = 0
                lstVinc.AddItem(.CodCurso & " - " & .TituloCurso, -1)
                lcVinculados.Add(.CodCurso)
                .LeProximo()
            Loop

            ' Every course of the company; one with no link row belongs to no group.
            .CodEmpresa = P_EmpCurso
            .CodCursoGrupo = ""
            .Habilitado = 0
            .MontaSet(0, "")
            Do While .Retorno = 0
                oVinc.CodEmpresa = P_EmpCurso
                oVinc.CodCurso = .CodCurso
                oVinc.TotalSet = True
                oVinc.MontaSet()
                If oVinc.Retorno = 1 Then
                    lstNaoVinc.AddItem(.CodCurso & " - " & .TituloCurso, -1)
                End If
                .LeProximo()
            Loop
        End With

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancela, CRToolBar80.crEnumTBBotaoStatus.BOTAO_DESABILITADO)

TrataFim:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume TrataFim

    End Sub

    ''' <summary>
    ''' Moves the selected course of pDe to pPara; nothing is written until Save.
    ''' </summary>
    Private Sub sMoveCurso(ByVal pDe As VBLibrary.VB6ListBox, ByVal pPara As VBLibrary.VB6ListBox)

        If pDe.ListIndex < 0 Then Exit Sub

        pPara.AddItem(pDe.List(pDe.ListIndex), -1)
        pDe.Items.RemoveAt(pDe.ListIndex)

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancela, CRToolBar80.crEnumTBBotaoStatus.BOTAO_HABILITADO)

    End Sub

End Class
