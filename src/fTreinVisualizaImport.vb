' Lists imported training participants in a seven-column grid and posts the valid ones as
' course-event participations. smostragrid reads the whole import set from oImpPart into the grid
' and builds vtCodPessoa, which maps each grid row to a person code the grid does not show. The
' Observação column explains why a row cannot be posted, and cmdEfetiva_Click saves only rows
' where it is blank, through oEvePart. Grid clicks and the toolbar copy the selected row's course,
' event and person into the T_TRN globals, which are read by the edit form and by deletion.
' Form_Load must bind both data objects to the connection before the first smostragrid call.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Class fTreinVisualizaImport
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Reads the import set: smostragrid uses it to list every record, and the EXCLUI button uses
    ''' it to delete one.
    ''' </summary>
    Private oImpPart As New oImpParticip
    Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Receives one Salva call for each row posted by cmdEfetiva_Click.
    ''' </summary>
    Private oEvePart As New oEventoPartic
    ''' <summary>
    ''' Indexed by grid row number, so index 0 (the header row) is never filled; smostragrid erases
    ''' and rebuilds it on every reload.
    ''' </summary>
    Private vtCodPessoa() As Integer


    ''' <summary>
    ''' Writes the header texts into row 0; smostragrid calls it again after grid.Clear so the
    ''' header is restored.
    ''' </summary>
    Private Sub sMontaCabec()
        '''''''''''''''''''''''''''''''''''''''''''''''''
        'Monta o cabeçalho do grid
        '''''''''''''''''''''''''''''''''''''''''''''''''
        grVizImp.Row = 0 : grVizImp.Col = 0
        ' Each statement writes the current cell and then moves Col on, so the last text lands in
        ' column 6.
        grVizImp.Text = "Curso" : grVizImp.Col = 1
        grVizImp.Text = "Evento" : grVizImp.Col = 2
        grVizImp.Text = "Empresa" : grVizImp.Col = 3
        grVizImp.Text = "Matrícula" : grVizImp.Col = 4
        grVizImp.Text = "Nome" : grVizImp.Col = 5
        grVizImp.Text = "Situação" : grVizImp.Col = 6
        grVizImp.Text = "Observação"
    End Sub
    ''' <summary>
    ''' Posts every data row whose Observação cell is blank, after a privilege check and a
    ''' confirmation. The loop stops at the first error, and rows before it have already been passed
    ''' to Salva. The grid is not reloaded afterwards.
    ''' </summary>
    Private Sub cmdEfetiva_Click() Handles cmdEfetiva.Click

        Dim iCont As Short
        Dim iSit As Short

        On Error GoTo Trata_Erro

        'verifica antes se o usuário tem privilegio de efetivar
        If Not CR_f76ChecaUsrPriv(T_TRN.T_Priv.TrVisTrein, crPrivInclusao, 0) Then
            Exit Sub
        End If

        If MsgBox6("Serão incluídos todos os registros sem conteúdo no campo Observação." & " Você confirma?", MsgBoxStyle.YesNo, "Crítica") = MsgBoxResult.No Then
            Exit Sub
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' The row number also indexes vtCodPessoa, which works only because smostragrid filled
        ' both with the same row numbers.
        For iCont = 1 To grVizImp.Rows - 1
            grVizImp.Row = iCont
            grVizImp.Col = 0
            ' Rows with a blank course code are unused rows or the separator rows smostragrid
            ' leaves between courses, so they are skipped.
            If Trim(grVizImp.Text) <> "" Then
                grVizImp.Col = 6
                If Trim(grVizImp.Text) = "" Then
                    grVizImp.Col = 0
                    T_TRN.T_ippCodCurso = grVizImp.Text
                    grVizImp.Col = 1
                    T_TRN.T_ippCodEvento = grVizImp.Text
                    ' The T_TRN globals are overwritten here, so after the loop they hold the key
                    ' of the last row posted.
                    T_TRN.T_ippCodPessoa = vtCodPessoa(iCont)

                    grVizImp.Col = 5
                    ' Takes the status code from the first character of the text smostragrid
                    ' wrote, e.g. "1-Concluído" gives Val("1") = 1.
                    iSit = Val(VB.Left(grVizImp.Text, 1))

                    With oEvePart
                        .CodEmpresa = P_EmpCurso
                        .CodCurso = T_TRN.T_ippCodCurso
                        .CodEvento = T_TRN.T_ippCodEvento
                        .CodPessoa = T_TRN.T_ippCodPessoa

                        .Situacao = iSit
                        .DataImportacao = lblData.Text
                        ' New participations are saved with Habilitado 0, ValorPago 0 and an empty
                        ' Conceito.
                        .Habilitado = 0
                        .ValorPago = 0
                        .Conceito = ""
                        .Salva(1) 'Incluir
                    End With
                End If
            End If
        Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    ''' <summary>
    ''' Handles the toolbar keys. INCLUI and EDITA open the edit form with T_ippModoAbre 1 or 0, and
    ''' EXCLUI deletes the record whose key the last grid click stored in T_TRN. Any error shows a
    ''' message and resumes at Sai_Rotina so the pointer is reset.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Dim iCurr As Short

        Select Case button.Key
            Case "SAI"
                'fecha o form
                Unload6(Me)
                Exit Sub
            Case "INCLUI"
                'chama a rotina de Inclusão
                If Not CR_f76ChecaUsrPriv(T_TRN.T_Priv.TrVisTrein, crPrivInclusao, 0) Then
                    Exit Sub
                End If
                T_TRN.T_ippModoAbre = 1
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' The form is shown modally, so the reload below runs only after the edit form
                ' closes.
                My.Forms.fTreinVisualizaImportEdita.Show(1, Nothing)
                DoEvents6()
                Refresh()
                smostragrid()
            Case "EDITA"
                'chama a rotina de Edição 
                grVizImp.Col = 0
                If Trim(grVizImp.Text) = "" Then Exit Sub
                CRTBAR1.CR_SetBotao(crInclui, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crEdita, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crExclui, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crExecuta, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crSaida, crEstadoBtnEnab)

                ' Same key capture as grVizImp_DblClick: course and event come from columns 0 and
                ' 1, and the person comes from vtCodPessoa.
                T_TRN.T_ippCodCurso = grVizImp.Text
                grVizImp.Col = 1
                T_TRN.T_ippCodEvento = grVizImp.Text
                iCurr = grVizImp.Row
                T_TRN.T_ippCodPessoa = vtCodPessoa(iCurr)

                T_TRN.T_ippModoAbre = 0
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                My.Forms.fTreinVisualizaImportEdita.Show(1, Nothing)
                DoEvents6()
                Refresh()
                smostragrid()

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(T_TRN.T_Priv.TrVisTrein, crPrivExclusao, 0) Then
                    Exit Sub
                End If

                CRTBAR1.CR_SetBotao(crInclui, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crExecuta, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crEdita, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crExclui, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crSaida, crEstadoBtnEnab)

                ' The deletion runs only if the user answers Yes.
                If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                    With oImpPart
                        .CodEmpresa = P_EmpCurso

                        .CodCurso = T_TRN.T_ippCodCurso
                        .CodEvento = T_TRN.T_ippCodEvento
                        .CodPessoa = T_TRN.T_ippCodPessoa
                        ' Set to False here, while smostragrid sets it True before MontaSet to
                        ' read the full list.
                        .TotalSet = False

                        ''Deleta da tabela de participantes
                        .Exclui()

                        ' The grid is reloaded only when the deletion reports no error.
                        If .Retorno = CR_ERRO_NENHUM Then
                            smostragrid()
                        End If
                    End With
                End If

            ' Leaves only the exit button enabled.
            Case "CANCELA"
                CRTBAR1.CR_SetBotao(crInclui, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crExclui, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crEdita, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crExecuta, crEstadoBtnDesab)
                CRTBAR1.CR_SetBotao(crSaida, crEstadoBtnEnab)
        End Select
Sai_Rotina:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina

    End Sub

    ''' <summary>
    ''' Errors are ignored from here on, so a failed setup step does not stop the form from opening.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        On Error Resume Next

        ' Paired with the decrement in Form_Unload.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        ''Coloca a data atual
        lblData.Caption = Format6((Today), "dd/mm/yyyy", 0, 0)

        ' The connection must be set before smostragrid, which is called at the end of this
        ' method, reads through oImpPart.
        With oImpPart
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oEvePart
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        Left = 50
        Top = 50

        ' Seven columns, matching the headers in sMontaCabec and the cells written in smostragrid.
        grVizImp.Cols = 7
        ' Sizes the grid to roughly fill its height, e.g. a height of 4600 gives 20 rows;
        ' smostragrid adds rows when there are more records.
        grVizImp.Rows = Me.grVizImp.Height / 230
        grVizImp.FixedAlignment(0) = 4
        grVizImp.FixedAlignment(1) = 4
        grVizImp.FixedAlignment(2) = 4
        grVizImp.FixedAlignment(3) = 4
        grVizImp.FixedAlignment(4) = 4
        grVizImp.FixedAlignment(5) = 4
        grVizImp.FixedAlignment(6) = 4
        grVizImp.ColWidth(0) = 1050
        grVizImp.ColWidth(1) = 1050
        grVizImp.ColWidth(2) = 750
        grVizImp.ColWidth(3) = 1000
        grVizImp.ColWidth(4) = 3200
        grVizImp.ColWidth(5) = 1400
        grVizImp.ColWidth(6) = 3000

        sMontaCabec()

        smostragrid()

    End Sub

    ''' <summary>
    ''' Decrements the counter that Form_Load incremented.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1

    End Sub

    ''' <summary>
    ''' Enables toolbar buttons according to whether the clicked row has data. For a filled row it
    ''' also stores the row's key in T_TRN for EXCLUI; a blank row exits first, so the previous key
    ''' is kept.
    ''' </summary>
    Private Sub grVizImp_Click() Handles grVizImp.Click
        Dim iCurr As Short
        grVizImp.Col = 0

        ''Verifica se o Código do Curso é branco
        If Trim(grVizImp.Text) = "" Then
            ''Ativa inclusão desabilita alteração e exclusão.
            CRTBAR1.CR_SetBotao(crInclui, crEstadoBtnEnab)
            CRTBAR1.CR_SetBotao(crEdita, crEstadoBtnDesab)
            CRTBAR1.CR_SetBotao(crExclui, crEstadoBtnDesab)
            Exit Sub
        Else
            ''Ativa inclusão/alteração e habilita exclusão
            CRTBAR1.CR_SetBotao(crInclui, crEstadoBtnEnab)
            CRTBAR1.CR_SetBotao(crExclui, crEstadoBtnEnab)
            CRTBAR1.CR_SetBotao(crExecuta, crEstadoBtnEnab)
            CRTBAR1.CR_SetBotao(crSaida, crEstadoBtnDesab)
        End If

        T_TRN.T_ippCodCurso = grVizImp.Text
        grVizImp.Col = 1
        T_TRN.T_ippCodEvento = grVizImp.Text
        iCurr = grVizImp.Row
        ' The person code comes from the array because the grid has no column for it.
        T_TRN.T_ippCodPessoa = vtCodPessoa(iCurr)

    End Sub

    ''' <summary>
    ''' Opens the clicked row in the edit form in mode 0, the same way the EDITA key does, and
    ''' reloads the grid when the form closes.
    ''' </summary>
    Private Sub grVizImp_DblClick() Handles grVizImp.DblClick
        Dim iCurr As Short

        On Error GoTo Trata_Erro

        grVizImp.Col = 0
        If Trim(grVizImp.Text) = "" Then Exit Sub

        CRTBAR1.CR_SetBotao(crInclui, crEstadoBtnDesab)
        CRTBAR1.CR_SetBotao(crEdita, crEstadoBtnDesab)
        CRTBAR1.CR_SetBotao(crExclui, crEstadoBtnDesab)
        CRTBAR1.CR_SetBotao(crExecuta, crEstadoBtnDesab)
        CRTBAR1.CR_SetBotao(crSaida, crEstadoBtnEnab)

        T_TRN.T_ippCodCurso = grVizImp.Text
        grVizImp.Col = 1
        T_TRN.T_ippCodEvento = grVizImp.Text
        iCurr = grVizImp.Row
        T_TRN.T_ippCodPessoa = vtCodPessoa(iCurr)
        T_TRN.T_ippModoAbre = 0

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        My.Forms.fTreinVisualizaImportEdita.Show(1, Nothing)
        DoEvents6()
        Refresh()
        smostragrid()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:

        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the full import set. If MontaSet reports an error, for example on an
    ''' empty set, the grid stays empty and posting is disabled. Otherwise records are read until
    ''' Retorno reports something other than CR_ERRO_NENHUM.
    ''' </summary>
    Private Sub smostragrid()

        Dim liCont1 As Short
        Dim lsCurso As String
        Dim lsNomeCurso As String
        Dim lsEvento As String
        Dim liIdPart As Short

        lsCurso = ""
        ''Inicializa variaveis
        lsNomeCurso = ""
        lsEvento = ""

        On Error GoTo Trata_Erro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        grVizImp.Clear()
        sMontaCabec()
        Erase6(vtCodPessoa)

        With oImpPart
            .CodEmpresa = P_EmpCurso
            .TotalSet = True
            .MontaSet()

            If .Retorno <> CR_ERRO_NENHUM Then
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                cmdEfetiva.Enabled = False
                Exit Sub
            Else
                cmdEfetiva.Enabled = True
            End If

            ' liCont1 is the next grid row to fill; row 0 is the header.
            liCont1 = 1

            lsCurso = .CodCurso

            ''Percorre os participantes importados
            Do While .Retorno = CR_ERRO_NENHUM

                ' When the course changes after the first record, one extra row is skipped, so a
                ' blank separator row sits between course groups. E.g. course A fills row 1,
                ' liCont1 becomes 2, then course B raises it to 3 and row 2 stays empty.
                If liCont1 <> 1 And lsCurso <> .CodCurso Then
                    'coloca o conteudo de CodCurso para compara no loop
                    lsCurso = .CodCurso
                    'conta 
                    liCont1 = liCont1 + 1

                    If liCont1 > grVizImp.Rows - 1 Then
                        grVizImp.Rows = liCont1 + 1
                    End If
                End If
                'popula vetor com totalset
                ReDim Preserve vtCodPessoa(liCont1)
                vtCodPessoa(liCont1) = .CodPessoa

                ''Preenche o grid
                grVizImp.Row = liCont1
                grVizImp.Col = 0

                grVizImp.CellAlignment = 5
                grVizImp.Text = .CodCurso


                grVizImp.Col = 1
                grVizImp.CellAlignment = 5
                grVizImp.Text = .CodEvento

                grVizImp.Col = 2
                grVizImp.CellAlignment = 5
                grVizImp.Text = .CodEmpMte

                grVizImp.Col = 3
                grVizImp.CellAlignment = 8
                grVizImp.Text = .NroMatrExterno

                grVizImp.Col = 4
                grVizImp.CellAlignment = 2
                grVizImp.Text = .NomeExtenso

                grVizImp.Col = 5
                grVizImp.CellAlignment = 5

                ' Any other value leaves the cell empty, as Clear left it.
                Select Case .Situacao
                    Case 0
                        grVizImp.Text = "0-Em Andamento"
                    Case 1
                        grVizImp.Text = "1-Concluído"
                    Case 2
                        grVizImp.Text = "2-Abandonado"
                    Case 3
                        grVizImp.Text = "3-Incompleto"
                End Select

                grVizImp.Col = 6
                grVizImp.CellAlignment = 2
                grVizImp.Text = ""

                ' Looks up the course name, the event name and any existing participation for this
                ' record.
                With T_Main.oTRNObj

                    .TRN_CodEmpresa = P_EmpCurso

                    lsNomeCurso = .TRN_fGetNomeCurso(oImpPart.CodCurso)
                    lsEvento = .TRN_fGetNomeEvento(oImpPart.CodCurso, oImpPart.CodEvento)

                    liIdPart = .TRN_fGetIdPart(oImpPart.CodCurso, oImpPart.CodEvento, oImpPart.CodPessoa)

                End With

                ' Only the first failing check is shown, e.g. an unknown course hides a missing
                ' event. Any nonzero liIdPart counts as already included. A blank cell makes the
                ' row eligible for cmdEfetiva_Click.
                If Trim(lsNomeCurso) = "" Then
                    grVizImp.Text = "Curso não Cadastrado"
                ElseIf Trim(lsEvento) = "" Then
                    grVizImp.Text = "Evento não Cadastrado"
                ElseIf liIdPart Then
                    grVizImp.Text = "Participante já incluído"
                End If

                liCont1 = liCont1 + 1

                ' Keeps one spare row below the last filled one, e.g. after row 20 of a 21-row
                ' grid, liCont1 is 21 and Rows becomes 22.
                If liCont1 > grVizImp.Rows - 1 Then
                    grVizImp.Rows = liCont1 + 1
                End If

                .LeProximo()
            Loop

        End With

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        ' vbIgnore resumes at the next statement. Any other answer ends the method with the grid
        ' partly filled.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case vbIgnore
                Resume Next
            Case Else
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End Select
    End Sub
End Class
