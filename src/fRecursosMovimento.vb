' Shows the movements of one resource, named by T_TRN.T_recCodRecurso, in a seven-column grid and
' opens fRecursoMovimEdita to add or change a movement. The form and the editor talk only through
' the shared T_TRN fields. Before the editor opens, this form writes the resource, the movement
' values and T_ModoOperacao, which is 1 for include and 0 for edit. After the editor closes, the
' grid is rebuilt by sMontaGrid only when T_TRN.T_Retorno is true. sMontaGrid reads its records
' through oMovRec, which Form_Load must first connect to the database.
Partial Friend Class fRecursosMovimento
    Inherits VBLibrary.VB6Form
    Dim lfModoEdicao As Short
    ''' <summary>
    ''' Record reader for the grid; Form_Load sets its connection, and sMontaGrid sets its company
    ''' and resource filters on each reload.
    ''' </summary>
    Dim oMovRec As New oMovRecurso

    ''' <summary>
    ''' Acts on the toolbar key; any error is shown by trataErro, which resumes at
    ''' CRTBAR1_Clicado_Fim so the mouse pointer is always reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo trataErro
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Without the access privilege the handler returns silently and opens nothing.
                If Not (CR77Lib.CR_f76ChecaUsrPriv(T_TRN.T_recUsrPriv, CRSegMgr80.crEnumPrivilegios.crAcesso, 0)) Then Exit Sub
                Me.MousePointer = 11
                ' The status bar panels were filled from these same T_TRN fields in Form_Load, so
                ' this reasserts the current resource.
                T_TRN.T_recCodRecurso = stBar.Panels.Item(1).Text()
                T_TRN.T_recDenominacao = stBar.Panels.Item(2).Text()
                ' Movement fields are cleared so the editor opens blank, with the logged-in user
                ' as the default responsible person.
                T_TRN.T_tmrTipoMov = 0
                T_TRN.T_tmrDataMovim = ""
                T_TRN.T_tmrQuantMov = 0
                T_TRN.T_tmrPrecoMov = 0
                T_TRN.T_tmrDocumento = ""
                T_TRN.T_tmrResponsavel = CR77LibLogin.HSIS.UsrNome
                T_TRN.T_tmrModoEdMov = 0
                T_TRN.T_ModoOperacao = 1
                ' Modal show blocks until the editor closes, so the T_Retorno read just below
                ' holds the editor's result.
                fRecursoMovimEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                If T_TRN.T_Retorno Then
                    sMontaGrid()
                End If
                Me.MousePointer = 0
            Case "EDITA"
                ' Column 0 holds the launch number; blank text means a padding row with no record,
                ' so there is nothing to edit.
                Grid1.Col() = 0
                If Grid1.Text = "" Then Exit Sub
                If Not (CR77Lib.CR_f76ChecaUsrPriv(T_TRN.T_recUsrPriv, CRSegMgr80.crEnumPrivilegios.crAcesso, 0)) Then Exit Sub
                Grid1.Col() = 1
                T_TRN.T_tmrDataMovim = Grid1.Text()
                Grid1.Col() = 2
                T_TRN.T_tmrQuantMov = Grid1.Text()
                Grid1.Col() = 3
                T_TRN.T_tmrPrecoMov = Grid1.Text()
                Grid1.Col() = 4
                ' Reverses the text written by sMontaGrid: "Entrada" gives 0, and any other text,
                ' such as "Saída", gives 1.
                T_TRN.T_tmrTipoMov = IIf(Grid1.Text() = "Entrada", 0, 1)
                Grid1.Col() = 5
                T_TRN.T_tmrDocumento = Grid1.Text()
                Grid1.Col() = 6
                T_TRN.T_tmrResponsavel = Grid1.Text()
                T_TRN.T_tmrModoEdMov = 0
                T_TRN.T_ModoOperacao = 0
                fRecursoMovimEdita.Show(1, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                If T_TRN.T_Retorno Then
                    sMontaGrid()
                End If
            ' These keys are matched but take no action.
            Case "EXCLUI", "CANCELA"

        End Select
' Both the normal path and the error path end here.
CRTBAR1_Clicado_Fim:
        Me.MousePointer = 0

        Exit Sub
trataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume CRTBAR1_Clicado_Fim

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 450
        ' Centres the form horizontally, with a fixed top offset.
        Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2
        stBar_Control.Width() = Me.Width() / 15 - 1

        stBar.Panels.Item(1).Text() = T_TRN.T_recCodRecurso
        stBar.Panels.Item(2).Text() = T_TRN.T_recDenominacao
        CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra(("1000000"))

        ' Must run before the sMontaGrid call at the end of Form_Load, which reads through
        ' oMovRec.
        With oMovRec
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        ' This custom ID changes only the captions; the behaviour stays the same.
        If CR77LibLogin.HSIS.CustomID = "CST0068" Then
            Me.Caption = "Recursos Utilizados"
            Me.lblMovRecursos.Caption = "Movimentação de Recursos Utilizados"
            Me.lblMovRecursosDesc.Caption = "Registro da movimentação de recursos utilizados."
        End If
        ' The visible row count comes from the height; a height of 4600 gives 20 rows, with row 0
        ' as the header.
        Grid1.Rows = (Grid1.Height / 230)
        Grid1.Cols = 7
        Grid1.ColWidth(0) = 950
        Grid1.ColWidth(1) = 1215
        Grid1.ColWidth(2) = 1000
        Grid1.ColWidth(3) = 1000
        Grid1.ColWidth(4) = 1215
        Grid1.ColWidth(5) = 3000
        Grid1.ColWidth(6) = 1200
        Grid1.FixedAlignment(0) = 2
        Grid1.FixedAlignment(1) = 2
        Grid1.FixedAlignment(2) = 2
        Grid1.FixedAlignment(3) = 2
        Grid1.FixedAlignment(4) = 2
        Grid1.FixedAlignment(5) = 2
        Grid1.FixedAlignment(6) = 2

        ' The column order set here must match the order sMontaGrid writes and the order the edit
        ' paths read back.
        Grid1.Row = 0 : Grid1.Col = 0 : Grid1.Text = "# Lancam"
        Grid1.Col = 1 : Grid1.Text = "Data"
        Grid1.Col = 2 : Grid1.Text = "Quant."
        Grid1.Col = 3 : Grid1.Text = "Preço"
        Grid1.Col = 4 : Grid1.Text = "Tipo Movim."
        Grid1.Col = 5 : Grid1.Text = "Documento"
        Grid1.Col = 6 : Grid1.Text = "Responsavel"

        sMontaGrid()
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

    End Sub 'Form_Unload

    ''' <summary>
    ''' Keeps the selected launch number in T_TRN.T_tmrNroLanc; a blank row leaves the earlier
    ''' value. The edit paths never set it themselves, so the editor sees whatever this handler last
    ''' stored.
    ''' </summary>
    Private Sub Grid1_Click() Handles Grid1.Click
        Grid1.Col() = 0
        If Grid1.Text() <> "" Then
            T_TRN.T_tmrNroLanc = Grid1.Text()
        End If

    End Sub

    ''' <summary>
    ''' Same reading as the EDITA key, but with no error handler of its own.
    ''' </summary>
    Private Sub Grid1_DblClick() Handles Grid1.DblClick

        Grid1.Col() = 0
        If Grid1.Text <> "" Then
            If Not (CR77Lib.CR_f76ChecaUsrPriv(T_TRN.T_recUsrPriv, CRSegMgr80.crEnumPrivilegios.crAcesso, 0)) Then Exit Sub
            Grid1.Col() = 1
            T_TRN.T_tmrDataMovim = Grid1.Text()
            Grid1.Col() = 2
            T_TRN.T_tmrQuantMov = Grid1.Text()
            Grid1.Col() = 3
            T_TRN.T_tmrPrecoMov = Grid1.Text()
            Grid1.Col() = 4
            T_TRN.T_tmrTipoMov = IIf(Grid1.Text() = "Entrada", 0, 1)
            Grid1.Col() = 5
            T_TRN.T_tmrDocumento = Grid1.Text()
            Grid1.Col() = 6
            T_TRN.T_tmrResponsavel = Grid1.Text()
            T_TRN.T_tmrModoEdMov = 0
            T_TRN.T_ModoOperacao = 0
            fRecursoMovimEdita.Show(1, Nothing)
            VBLibrary.VB6Methods.DoEvents6()
            If T_TRN.T_Retorno Then
                sMontaGrid()
            End If
            Me.MousePointer = 0
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch with the current resource's movements.
    ''' </summary>
    Private Sub sMontaGrid()
        On Error GoTo trataErro
        Dim nLinhas As Short

        Me.MousePointer = 11
        With Grid1
            ' Dropping to 1 row discards every data row, and re-expanding to height/235 rows gives
            ' blank padding rows; a height of 4700 gives 20.
            .Rows = 1
            .Rows = (.Height / 235)
            With oMovRec
                .CodEmpresa = CR77Lib.P_EmpCurso
                .CodRecurso = T_TRN.T_recCodRecurso
                .TotalSet = True
                ' MontaSet loads the set; a Retorno of 0 means a current record exists, and
                ' LeProximo advances until Retorno becomes nonzero.
                Call .MontaSet()
                If .Retorno = 0 Then
                    nLinhas = 1
                    While .Retorno = 0
                        Grid1.Row() = nLinhas
                        Grid1.Col() = 0
                        Grid1.Text = VBLibrary.VB6Methods.Format6(.NroLancamento, "00000", 0, 0)
                        Grid1.Col() = 1
                        Grid1.Text = VBLibrary.VB6Methods.Format6(.DataMovimento, "dd/mm/yyyy", 0, 0)
                        Grid1.Col() = 2
                        Grid1.ColAlignment(1) = 1
                        Grid1.Text = VBLibrary.VB6Methods.Format6(.Quantidade, "#,##0.0000", 0, 0)
                        Grid1.Col() = 3
                        Grid1.ColAlignment(2) = 1
                        Grid1.Text = VBLibrary.VB6Methods.Format6(.Preco, "#,##0.0000", 0, 0)
                        Grid1.Col() = 4
                        Grid1.ColAlignment(3) = 2
                        If .TipoMovimento = 0 Then
                            Grid1.Text = "Entrada"
                        Else
                            Grid1.Text = "Saída"
                        End If
                        Grid1.Col() = 5
                        Grid1.Text = .Documento
                        Grid1.Col() = 6
                        Grid1.Text = .Responsavel
                        nLinhas = nLinhas + 1
                        ' Grows the grid one row at a time: with 20 rows, writing row 19 makes
                        ' nLinhas 20, which is greater than 19, so Rows becomes 21.
                        If nLinhas > Grid1.Rows - 1 Then
                            Grid1.Rows = nLinhas + 1
                        End If
                        .LeProximo()
                    End While
                End If
            End With
        End With

sMontaGrid_Fim:
        Me.MousePointer = 0
        Exit Sub
trataErro:
        ' The error is reported and execution resumes at sMontaGrid_Fim to reset the pointer; rows
        ' already written stay in the grid.
        nLinhas = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume sMontaGrid_Fim
    End Sub

End Class
