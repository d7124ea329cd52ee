' Lists the events of a chosen course in a flex grid and drives inclusion, editing, deletion,
' instructor assignment and printing of those events. A course is picked either through the
' picklist PL1 or by typing its code and pressing Enter; both paths copy the course into T_TRN
' fields and call sBuscaEventos to refill the grid. Clicking a row stores its code in
' T_TRN.T_eveCodEventoSel, which the delete and instructor actions then use. Before opening a
' modal child form, the form sets T_TRN fields, and it reloads the grid only when T_TRN.T_Retorno
' is true afterwards. Form_Load must give oEvento and PL1 their connection before any search runs.
Imports VBLibrary
Imports ADODB
Partial Friend Class f76EventoDP
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Data object reused for listing (MontaSet/LeProximo), deletion and situation changes;
    ''' Form_Load gives it its connection and custom ID.
    ''' </summary>
    Dim oEvento As New o76TrnEventos
    Dim oCurso As New o76TrnCursos
    ''' <summary>
    ''' Privilege resource read in Form_Load; it is passed to every privilege check and handed to
    ''' the instructor form through T_TRN.T_eveUsrPriv.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Sort code 0, 1 or 2, set by optOrdem_Click and passed to oEvento.OrdemSet on each search.
    ''' </summary>
    Dim iOrdem As Short
    ''' <summary>
    ''' True while Form_Load runs, so that selecting the default sort option does not start a search
    ''' before oEvento has a connection.
    ''' </summary>
    Dim fLoading As Boolean

    ''' <summary>
    ''' Opens the instructor form modally for the last clicked event, then returns the toolbar to
    ''' query state; on success it resets that event's situation to the configured default and
    ''' reloads the grid so the Situação column shows it.
    ''' </summary>
    Private Sub cmdInstrut_Click() Handles cmdInstrut.Click
        T_TRN.T_eveUsrPriv = lsUsrPrivInd
        T_TRN.T_eveCodEvento = T_TRN.T_eveCodEventoSel
        f76EventoInstrutores.Show(1, Nothing)
        Refresh()
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbConsulta)
        If T_TRN.T_Retorno Then
            With oEvento
                .CodEmpresa = CR77Lib.P_EmpCurso
                .CodCurso = txCdCurso.Text
                .CodEvento = T_TRN.T_eveCodEventoSel
                ' Uses T_eveCodEventoSel, which is set by a single or double click on a row.
                .AlteraSituacao(T_TRN.T_Opcoes.SitDefaultEvento)
            End With
            sBuscaEventos()
        End If
    End Sub

    ''' <summary>
    ''' Configures PL1 to list enabled courses (crsHabilitado 0 or null) of the current company and
    ''' opens it; the chosen course comes back through PL1_Change, and that handler or PL1_TrapError
    ''' resets the hourglass set here.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .Tipo = 0
            .Titulo = "Cursos"
            .Campo1 = "crsCodCurso"
            .Campo2 = "crsTituloCurso"
            ' The company code has its single quotes doubled so that it stays inside the SQL
            ' literal; .Sql holds only the table and WHERE part.
            .Sql = "TRN_CURSO WHERE crsCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "' AND " & _
                    "(crsHabilitado = 0 OR crsHabilitado Is Null)"
            .SqlOrdCod = "ORDER BY crsCodCurso ASC"
            .SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"
            .Ativa()
        End With
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button key. Any runtime error jumps to Err_BarraBotao, shows the
    ''' error and resumes at the common exit that resets the mouse pointer; Exit Select paths reach
    ''' that exit too, while Exit Sub paths skip it.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_BarraBotao
        Dim hStatus As Short
        Dim rs As Recordset
        Dim iConta As Short
        Dim lsSql As String = ""
        Dim cmdConta As ADODB.Command

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' A failed privilege check leaves before the hourglass is set, so no pointer reset
                ' is needed.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.pvInclusao, 0) Then
                    Exit Sub
                End If

                ' Inclusion needs a course: message 407 is shown and focus moves to picklist
                ' button 2.
                If Trim(txCdCurso.Text) = "" Then
                    hStatus = CR77Lib.oErr.CR_Msg(407, 16, "Crítica")
                    cmdPlist(2).SetFocus()
                    Exit Sub
                Else
                    ' Mode 1 marks an inclusion for the edit form; a double click on a row uses
                    ' mode 0 for editing.
                    T_TRN.T_ModoOperacao = 1
                    CRTBAR1.CR_SetBarra("2020202")

                    f76EventoEditaDP.Show(1, Nothing)
                    If T_TRN.T_Retorno Then
                        sBuscaEventos()
                    End If
                End If
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.pvExclusao, 0) Then
                    Exit Sub
                End If
                ' Set before the confirmations; declining one exits the Select and still reaches
                ' the label that restores the pointer.
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                lsSql = "Todas as referências a este Evento serão excluídas! Continua?"
                If VB6Methods.MsgBox6(lsSql, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.No Then
                    Exit Select
                End If

                ' Counts the participants linked to the selected event with a parameterized
                ' command, so the codes are never spliced into the SQL text.
                lsSql = "SELECT count(evpCodPessoa) as C FROM TRN_EVENTO_PARTICIP"
                lsSql = lsSql & " WHERE "
                lsSql = lsSql & " evpCodEmpresa = ?"
                lsSql = lsSql & " AND evpCodCurso = ?"
                lsSql = lsSql & " AND evpCodEvento = ?"
                cmdConta = New ADODB.Command
                cmdConta.ActiveConnection = CR77LibLogin.HSIS.BDConexao
                cmdConta.CommandText = lsSql
                ' Each size is the text length plus 1, so an empty value still gets a size of 1.
                cmdConta.Parameters.Append(cmdConta.CreateParameter("evpCodEmpresa", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Len(CR77Lib.P_EmpCurso) + 1, CR77Lib.P_EmpCurso))
                cmdConta.Parameters.Append(cmdConta.CreateParameter("evpCodCurso", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Len(txCdCurso.Text) + 1, txCdCurso.Text))
                cmdConta.Parameters.Append(cmdConta.CreateParameter("evpCodEvento", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Len(T_TRN.T_eveCodEventoSel) + 1, T_TRN.T_eveCodEventoSel))
                rs = cmdConta.Execute()

                iConta = 0
                If Not rs.EOF Then
                    ' Prefixing "0" makes a null count become 0; a count of 3 becomes "03", which
                    ' converts to 3. A count above the Short range raises an error handled by
                    ' Err_BarraBotao.
                    iConta = 0 & rs.Fields("c").Value
                End If
                rs.Close()
                ' The participant warning appears only when participants exist; the general
                ' confirmation below is always asked.
                If iConta > 0 Then
                    lsSql = "Os participantes vinculados a este evento também serão excluídos! Continua?"
                    If VB6Methods.MsgBox6(lsSql, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.No Then
                        Exit Select
                    End If
                End If

                With oEvento
                    hStatus = CR77Lib.oErr.CR_Msg(12, 292, "Confirmação")
                    If hStatus <> MsgBoxResult.Yes Then
                        Exit Select
                    End If
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodCurso = txCdCurso.Text
                    .CodEvento = T_TRN.T_eveCodEventoSel
                    ' Deletes the event last stored by a row click; the grid reloads only when
                    ' Retorno is 0.
                    .Exclui()
                    If .Retorno = 0 Then
                        sBuscaEventos()
                    End If
                End With
            ' Returns to browse state: instructors disabled and no event code held for the child
            ' forms.
            Case "CANCELA"
                cmdInstrut.Enabled = False
                CRTBAR1.CR_SetBarra("1020201")
                T_TRN.T_eveCodEvento = ""
            ' Builds a quoted, comma-separated list of the codes of marked rows; rows A1 and B2
            ' give "'A1','B2'" once the trailing comma is cut. With no marks the list stays empty.
            ' The print form then opens modeless.
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.pvImpressao, 0) Then
                    Exit Sub
                End If
                'verifica se existem eventos selecionados para impressao
                T_TRN.T_eveCodEvento = ""
                With grEvento
                    For iConta = 1 To .Rows - 1
                        .Row = iConta
                        .Col = 5
                        ' Compares object references, so a row counts as marked only while its
                        ' cell holds the picture assigned in grEvento_Click.
                        If .CellPicture Is Me.picOK.Picture Then
                            .Col = 0
                            T_TRN.T_eveCodEvento = T_TRN.T_eveCodEvento & "'" & .Text & "',"
                        End If
                    Next iConta
                End With
                If Trim(T_TRN.T_eveCodEvento) <> "" Then
                    T_TRN.T_eveCodEvento = Strings.Left(T_TRN.T_eveCodEvento, VB6Methods.Len6(T_TRN.T_eveCodEvento) - 1)
                End If

                'chama form de escolha de modalidade de impressao
                f76EventoImprimeDP.Show(0, Nothing)
        End Select

Err_BarraBotao_Fim:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_BarraBotao:
        hStatus = CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0))
        Resume Err_BarraBotao_Fim
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        ' Read before any privilege check can run.
        lsUsrPrivInd = T_TRN.T_Priv.TrAgenda 'Acha o recurso, Procura o privilegio do usuário logado nesse recurso.
        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        ' For this custom ID, events are presented as agendas and the course as a T&D action, here
        ' and in the grid header.
        If CR77LibLogin.HSIS.CustomID = "CST0068" Then
            lblTitulo.Caption = "Cadastro de Agendas"
            lblTituloDesc.Caption = "Cadastro de Agendas de Treinamento programados para a Ação de T&&D selecionado."
            lblTitCurso.Caption = "Ação de T&&D"
        End If

        CRTBAR1.CR_SetBarra("1020201")

        fLoading = True
        lblCurso.Caption = ""
        optOrdem(1).Value = True
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
        End With
        With oEvento
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .CdCustom = CR77LibLogin.HSIS.CustomID
        End With
        With oCurso
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        With grEvento
            ' Columns: code, title, start, end, situation, print mark, due date.
            .Cols = 7
            ' Row count follows the grid height at 230 twips per row; a 4600-twip grid gets 20
            ' rows, one of them the fixed header.
            .Rows = Me.grEvento.Height / 230
            .Row = 0
            .Col = 0
            .FixedAlignment(0) = 4
            .ColWidth(0) = 950
            If CR77LibLogin.HSIS.CustomID = "CST0068" Then
                .Text = "Agenda"
            Else
                .Text = "Evento"
            End If

            .Col = 1
            .FixedAlignment(1) = 4
            .ColWidth(1) = 5300
            .Text = "Denominação"

            .Col = 2
            .FixedAlignment(2) = 4
            .ColWidth(2) = 1215
            .Text = "Início"

            .Col = 3
            .FixedAlignment(3) = 4
            .ColWidth(3) = 1215
            .Text = "Fim"
            .Col = 4
            .FixedAlignment(4) = 4
            .ColWidth(4) = 1300
            .Text = "Situação"
            .Col = 5
            .FixedAlignment(5) = 4
            .ColWidth(5) = 600
            .Text = "Impr. ?"
            .Col = 6
            .FixedAlignment(6) = 4
            .ColWidth(6) = 1215
            .Text = "Vencimento"

            ' Only warns when the due-date column is missing; loading continues.
            If Not CR77Lib.oModObj.CR_f77ExisteColunaTabela("TRN_EVENTO", "eveDataVencimento") Then
                VB6Methods.MsgBox6("Por favor, execute o serviço de atualização 784", vbCritical + vbOKOnly, "Crítica")
            End If
        End With

        fLoading = False

    End Sub

    ''' <summary>
    ''' Clears the grid, opens the event set for the current company, course and sort order, and
    ''' writes one row per record until oEvento.Retorno turns nonzero after MontaSet or LeProximo.
    ''' Column 5 is not written, so print marks are lost on every reload.
    ''' </summary>
    Private Sub sBuscaEventos()
        On Error GoTo Err_Busca
        Dim iPos As Short
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With grEvento
            ' Dropping to one row discards every data row; restoring the height-derived count
            ' gives blank rows again.
            .Rows = 1
            .Rows = Me.grEvento.Height / 230
        End With
        With oEvento
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = txCdCurso.Text
            .TotalSet = True
            .OrdemSet = iOrdem
            .MontaSet()
            iPos = 1
            While .Retorno = 0
                With Me.grEvento
                    .Row = iPos
                    .Col = 0
                    .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = oEvento.CodEvento
                    .Col = 1
                    .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = oEvento.TituloEvento
                    .Col = 2
                    .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = VB6Methods.Format6(oEvento.DataInicio, "dd/mm/yyyy", 0, 0)
                    .Col = 3
                    .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = VB6Methods.Format6(oEvento.DataTermino, "dd/mm/yyyy", 0, 0)
                    .Col = 4
                    .ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    ' Codes 0, 1 and 2 have their own labels; any other value is shown as
                    ' Cancelado.
                    Select Case oEvento.Situacao
                        Case 0
                            .Text = "Desabilitado"
                        Case 1
                            .Text = "Habilitado"
                        Case 2
                            .Text = "Concluído"
                        Case Else
                            .Text = "Cancelado"
                    End Select
                    .Col = 5
                    .ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

                    .Col = 6
                    .ColAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = VB6Methods.Format6(oEvento.DataVencimento, "dd/mm/yyyy", 0, 0)

                    iPos = iPos + 1
                    ' Adds a row once the visible ones are used up: with Rows = 20, writing row 19
                    ' makes iPos 20, and Rows becomes 21. This keeps a blank row ready for the
                    ' next record.
                    If iPos > .Rows - 1 Then
                        .Rows = iPos + 1
                    End If
                End With
                oEvento.LeProximo()
            End While
        End With
Err_Busca_Fim:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_Busca:
        ' The error is handled by the library, and execution resumes at the exit that restores the
        ' pointer.
        iPos = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Eventos")
        Resume Err_Busca_Fim
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' A click on a row without a code returns the toolbar to query state. Otherwise it toggles
    ''' that row's print mark, stores the row as the selected event, highlights the whole row and
    ''' enables instructor assignment.
    ''' </summary>
    Private Sub grEvento_Click() Handles grEvento.Click
        With grEvento
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbConsulta)
                Exit Sub
            End If
            .Col = 5
            If .CellPicture Is Me.picOK.Picture Then
                .CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
            Else
                .CellPicture = Me.picOK.Picture
            End If
            .Col = 0
            ' This selection is what EXCLUI and cmdInstrut_Click act on.
            T_TRN.T_eveCodEventoSel = .Text
            .Col = 0
            ' Extending the selection to the last column highlights the full row.
            .ColSel = .Cols - 1

            cmdInstrut.Enabled = True
            CRTBAR1.CR_SetBarra("2010101")
        End With
    End Sub

    ''' <summary>
    ''' Opens the edit form in mode 0 for the double-clicked event. This needs the inclusion
    ''' privilege; without it, or on an empty row, the toolbar goes back to query state.
    ''' </summary>
    Private Sub grEvento_DblClick() Handles grEvento.DblClick
        With grEvento
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbConsulta)
                Exit Sub
            End If
            If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.pvInclusao, 0) Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbConsulta)
                Exit Sub
            End If

            T_TRN.T_eveCodEvento = .Text
            T_TRN.T_eveCodEventoSel = .Text
            .Col = 1
            T_TRN.T_eveTitulo = .Text
            CRTBAR1.CR_SetBarra("2020201")
            T_TRN.T_ModoOperacao = 0
            f76EventoEditaDP.Show(1, Nothing)
            If T_TRN.T_Retorno Then
                sBuscaEventos()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Maps the checked option to iOrdem, with any case other than options 0 and 1 giving 2, and
    ''' re-runs the search unless the form is still loading.
    ''' </summary>
    Private Sub optOrdem_Click(ByRef Index As Short)
        If optOrdem(0).Value Then
            iOrdem = 0
        ElseIf optOrdem(1).Value Then
            iOrdem = 1
        Else
            iOrdem = 2
        End If
        If Not fLoading Then
            sBuscaEventos()
        End If
    End Sub

    ''' <summary>
    ''' Status true means a course was chosen; its code and title go to the screen and to T_TRN
    ''' before the search. Setting txCdCurso.Text also fires txCdCurso_Change. The pointer is reset
    ''' in every case to end the hourglass from cmdPlist_Click.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status Then
            txCdCurso.Text = PL1.Retorno1
            T_TRN.T_eveCodCurso = txCdCurso.Text
            lblCurso.Caption = PL1.Retorno2
            T_TRN.T_eveNomeCurso = lblCurso.Caption
            sBuscaEventos()
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Clearing the code clears the screen; any other edit disables delete until a row is clicked
    ''' again.
    ''' </summary>
    Private Sub txCdCurso_Change() Handles txCdCurso.Change
        If txCdCurso.Text = "" Then
            Call sLimpaTela()
        Else
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbEXCLUI, CRToolBar80.crEnumTBBotaoStatus.tbAtivoNao)
        End If
    End Sub

    ''' <summary>
    ''' Clears the course label, disables instructors and empties the grid in the same way as
    ''' sBuscaEventos.
    ''' </summary>
    Private Sub sLimpaTela()
        lblCurso.Caption = ""
        cmdInstrut.Enabled = False
        CRTBAR1.CR_SetBarra("2020201")
        With Me.grEvento
            .Rows = 1
            .Rows = Me.grEvento.Height / 230
        End With
    End Sub

    ''' <summary>
    ''' Entering the field clears the screen, so the grid never shows events for a code that is
    ''' being changed.
    ''' </summary>
    Private Sub txCdCurso_GotFocus() Handles txCdCurso.GotFocus
        Call sLimpaTela()
    End Sub

    ''' <summary>
    ''' Enter (13) looks up the course name for the typed code; a found name stores the course and
    ''' reloads the grid, and an empty name shows message 45. Other keys pass through unchanged.
    ''' </summary>
    Private Sub txCdCurso_KeyPress(ByRef KeyAscii As Short) Handles txCdCurso.KeyPress
        If KeyAscii = 13 Then
            T_Main.oTRNObj.TRN_CodEmpresa = CR77Lib.P_EmpCurso
            lblCurso.Caption = T_Main.oTRNObj.TRN_fGetNomeCurso(txCdCurso.Text)
            If lblCurso.Caption <> "" Then
                T_TRN.T_eveCodCurso = txCdCurso.Text
                T_TRN.T_eveNomeCurso = lblCurso.Caption
                sBuscaEventos()
            Else
                Call CR77Lib.oErr.CR_Msg(45, 16, "Seleção")
            End If
        End If
    End Sub
End Class
