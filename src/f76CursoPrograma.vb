' Edits a course's program text, which is held as up to three 1000-character lines of one record
' object that is used for both loading and saving. Form_Load binds the record to the database, and
' sCarregaProgram then fills the text box. Typing changes the toolbar state unless a load is
' running. The toolbar handler saves, cancels by reloading, or closes the form.
Partial Friend Class f76CursoPrograma
    Inherits VBLibrary.VB6Form

    Private oProg As oCursoPrograma = New oCursoPrograma
    ''' <summary>
    ''' Is true only while sCarregaProgram writes the text box, so that the Change handler does not
    ''' treat a load as a user edit.
    ''' </summary>
    Dim lfLoading As Boolean


    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "SALVA"
                ' The save stops silently if the user lacks write privilege on courses.
                If CR_f76ChecaUsrPriv(T_Priv.CadCurso, CRSegMgr80.crEnumPrivilegios.crPrivGravacao, 0) = False Then Exit Sub

                With oProg
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_crsCodCurso
                    .NroLinha = 1
                    .BuscaChave()
                    ' For example, 2500 characters are split into 1–1000, 1001–2000 and 2001–2500;
                    ' the third line takes the rest without a limit.
                    .TextoLinha1 = Strings.Left(txPrograma.Text, 1000)
                    .TextoLinha2 = Mid(txPrograma.Text, 1001, 1000)
                    .TextoLinha3 = Mid(txPrograma.Text, 2001)
                    .Salva(-1)
                    ' The audit entry and the toolbar click happen only when Salva reports a zero
                    ' Retorno.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Cursos/Alteração do Programa/Curso:" & T_crsCodCurso)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbSeleciona)
                    End If
                End With

            Case "CANCELA"
                CRTBAR1.CR_SetBarra("00022")
                ' Discards edits by reloading the stored text and resetting the toolbar to its
                ' load state.
                Call sCarregaProgram()
        End Select
Sai:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        On Error Resume Next
        Me.Top = (FMDI.Height - Me.Height) / 2
        Me.Left = (FMDI.Width - Me.Width) / 2
        stBar_Control.Width = (Me.Width / 15) - 1
        stBar.Panels.Item(1).Text = T_crsCodCurso
        stBar.Panels.Item(2).Text = T_crsDenominacao

        CRTBAR1.CR_SetBarra("00022")
        With oProg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        If HSIS.CustomID = "CST0068" Then
            Me.Caption = "Ação de T&D"
            lblTitulo.Caption = "Conteúdo Programático da Ação de T&&D"
            lblTituloDesc.Caption = "Conteúdo Programático da Ação de T&&D selecionado. Ação de T&&D não é estruturado por Disciplinas."
            lblTitPrograma.Caption = "Texto do Conteúdo Programático"
        End If

        Call sCarregaProgram()
    End Sub

    Private Sub sCarregaProgram()
        On Error Resume Next
        lfLoading = True
        With oProg
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_crsCodCurso
            .NroLinha = 1
            .MontaSet()
            ' Joining the three lines reverses the split made on save; a nonzero Retorno leaves
            ' the box empty.
            If .Retorno = 0 Then txPrograma.Text = .TextoLinha1 & .TextoLinha2 & .TextoLinha3 Else txPrograma.Text = ""
        End With
        lfLoading = False
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        oProg = Nothing
    End Sub

    Private Sub txPrograma_Change() Handles txPrograma.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")
    End Sub

End Class
