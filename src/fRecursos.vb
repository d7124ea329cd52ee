Option Strict Off
Option Explicit On

''' <summary>
''' List screen for a company's training resources, filtered by P_EmpCurso. Each toolbar key runs
''' one operation.
''' </summary>
Friend Class fRecursos
	Inherits VBLibrary.VB6Form

	Private lfPrimVez As Short
	Private lsUsrPrivInd As String = ""

	''' <summary>
	''' One record object serves both listing and saving. sMontaGrid overwrites its fields with each
	''' row it reads, so every save sets all fields again first.
	''' </summary>
	Private oRec As New oRecursos

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub

	''' <summary>
	''' Opens the stock movement window for the consumable resource selected in the grid.
	''' </summary>
	Private Sub cmdMovimento_Click() Handles cmdMovimento.Click
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		CRTBAR1.CR_ClicaBotao(7)
		cmdMovimento.Enabled = False

		'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recUsrPriv. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		T_TRN.T_recUsrPriv = lsUsrPrivInd
		fRecursosMovimento.Show(0, Nothing)
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo ERR_CRTBAR1_Clicado

        Dim sSQL As String = ""

        Select Case button.Key
            Case "SAI"
                'Encerramento da janela
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivEdita, 0) Then Exit Sub
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' The insert path sets mode 1 and both edit paths set 0. fRecursoEdita reads this
                ' value.
                T_TRN.T_ModoOperacao = 1

                ' Opened modally, so T_Retorno is read only after the edit form has closed.
                fRecursoEdita.Show(1, Nothing)
                Me.Refresh()

                If T_TRN.T_Retorno Then
                    With oRec
                        .CodEmpresa = P_EmpCurso
                        .CodRecurso = T_TRN.T_recCodRecurso
                        .Descricao = T_TRN.T_recDenominacao
                        .QtdExistente = T_TRN.T_recQuantidade
                        .ValorUnitario = T_TRN.T_recVlrUnit
                        .TipoRecurso = T_TRN.T_recTipoRecurso
                        .Salva(1)

                        ' Retorno 0 audits and reloads the grid, and above 2 shows the error.
                        ' Values 1 and 2 do neither.
                        If .Retorno > 2 Then
                            oErr.CR_Msg(.Retorno, 16, "Salva")
                        ElseIf .Retorno = 0 Then
                            oAudit.CR_Registra("Recursos/Inclui/Cód.:" & T_TRN.T_recCodRecurso)
                            sMontaGrid()
                        End If
                    End With
                End If
            Case "EDITA"

                ' Reads the row left current by the last grid click. An empty code means a filler
                ' row, not a resource.
                Grid1.Col = 0
                If Grid1.Text = "" Then
                    CRTBAR1.CR_ClicaBotao(7)
                    T_TRN.T_recCodRecurso = ""
                    Exit Sub
                End If

                ' Without edit rights the toolbar is left as for a selected row, and the selected
                ' code is cleared.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivEdita, 0) Then
                    CRTBAR1.CR_SetBotao(5, 1)
                    CRTBAR1.CR_SetBotao(7, 1)
                    CRTBAR1.CR_SetBotao(4, 1)
                    CRTBAR1.CR_SetBotao(3, 2)
                    CRTBAR1.CR_SetBotao(10, 2)
                    T_TRN.T_recCodRecurso = ""
                    Exit Sub
                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' carrega as variaveis globais de trabalho
                Grid1.Col = 1
                ' Only type, quantity and value come from the grid here. Code and description were
                ' stored in T_TRN by Grid1_Click.
                T_TRN.T_recTipoRecurso = Grid1.Text
                Grid1.Col = 3
                ' The text is what sMontaGrid wrote with a thousands separator, such as
                ' "1,234.5000". CDbl reads it back under the same culture.
                T_TRN.T_recQuantidade = CDbl(Grid1.Text)
                Grid1.Col = 4
                T_TRN.T_recVlrUnit = CDbl(Grid1.Text)

                ' Edit mode for the current row.
                T_TRN.T_ModoOperacao = 0

                fRecursoEdita.Show(1, Nothing)
                Me.Refresh()

                If T_TRN.T_Retorno Then
                    With oRec
                        .CodEmpresa = P_EmpCurso
                        .CodRecurso = T_TRN.T_recCodRecurso
                        .Descricao = T_TRN.T_recDenominacao
                        .QtdExistente = T_TRN.T_recQuantidade
                        .ValorUnitario = T_TRN.T_recVlrUnit
                        .TipoRecurso = T_TRN.T_recTipoRecurso
                        .Salva(2)

                        If .Retorno > 2 Then
                            oErr.CR_Msg(.Retorno, 16, "Salva")
                        ElseIf .Retorno = 0 Then
                            oAudit.CR_Registra("Recursos/Edita/Cód.:" & T_TRN.T_recCodRecurso)
                            sMontaGrid()
                        End If
                    End With
                End If

                ' Returns the toolbar to its state with nothing selected, so a new edit needs a
                ' grid click that sets the current row again.
                CRTBAR1.CR_ClicaBotao(7)
                cmdMovimento.Enabled = False

            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivExclui, 0) Then Exit Sub

                ' nao permite excluir quando em uso por
                ' e Evento
                sSQL = "SELECT ercCodRecurso FROM TRN_EVENTO_RECURSO"
                ' Quotes are doubled so the values stay inside their SQL string literals.
                sSQL = sSQL & " WHERE ercCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                sSQL = sSQL & " AND ercCodRecurso='" & Replace(T_TRN.T_recCodRecurso, "'", "''") & "'"

                ' A resource referenced by any event row of this company is never deleted.
                If oModObj.CR_fNaoPodeExcluir(sSQL, "Evento") Then
                    Exit Sub
                End If

                ' Only a return of 6 continues with the delete.
                If oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If

                With oRec
                    .CodEmpresa = P_EmpCurso
                    .CodRecurso = T_TRN.T_recCodRecurso
                    .Exclui()

                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Recursos/Exclui/Cód.:" & T_TRN.T_recCodRecurso)
                        sMontaGrid()
                    End If
                End With

                ' After a delete attempt the selection is released and movement stays disabled
                ' until a row is clicked again.
                CRTBAR1.CR_ClicaBotao(7)
                cmdMovimento.Enabled = False

            Case "CANCELA"
                CRTBAR1.CR_SetBotao(5, 2)
                CRTBAR1.CR_SetBotao(7, 2)
                CRTBAR1.CR_SetBotao(4, 2)
                CRTBAR1.CR_SetBotao(3, 1)
                CRTBAR1.CR_SetBotao(10, 1)
            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivImprime, 0) Then Exit Sub
                'Imprime
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                f76RecursosImprime.Show(0, Nothing)
                ' Lets the print window paint before the cursor goes back to normal.
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End Select
' Normal completion and errors both pass here, so the hourglass set in a branch is always reset.
FIM_CRTBAR1_Clicado:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

ERR_CRTBAR1_Clicado:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        ' Resume clears the error before leaving through the common exit.
        Resume FIM_CRTBAR1_Clicado

    End Sub

    Private Sub Form_Activate() Handles MyBase.Activate
		' lfPrimVez is a Short, so the True stored in Form_Load is -1 and Not -1 is 0. The first
		' activation therefore skips the rebuild that Form_Load has just done. After that it holds
		' 0 and Not 0 is -1, so every later activation reloads the grid.
		If Not lfPrimVez Then
			Call sMontaGrid()
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object lfPrimVez. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		lfPrimVez = 0
	End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        'UPGRADE_WARNING: Couldn't resolve default property of object T_Priv.CadRecurso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        lsUsrPrivInd = T_TRN.T_Priv.CadRecurso

        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        ' Stored as -1, which makes the first Form_Activate skip sMontaGrid.
        lfPrimVez = True

        ' como é variavel de objeto tem que carregar explicitamente
        oRec.BD = HSIS.BDConexao

        'CENARIO ESPECIFICO DE CONTROLE DA TELA
        If HSIS.CustomID = "CST0068" Then
            lblRecursos.Caption = "Recursos Utilizados"
            lblRecursosDesc.Caption = "Manutenção do cadastro de recursos utilizados."
        End If

        ' Sizes the grid from its height. For example, a Height of 3195 / 230 = 13.89, which CInt
        ' rounds to 14 rows including the header.
        Grid1.Rows = CInt(Grid1.Height / 230)
        Grid1.Cols = 5

        Grid1.set_ColWidth(0, 950)
        Grid1.set_ColWidth(1, 240)
        Grid1.set_ColWidth(2, 3930)
        Grid1.set_ColWidth(3, 1200)
        Grid1.set_ColWidth(4, 1200)

        Grid1.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        Grid1.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        Grid1.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        Grid1.set_FixedAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        Grid1.set_FixedAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)

        ' Row 0 holds the column headers and data starts at row 1.
        Grid1.Row = 0
        Grid1.Col = 0
        Grid1.Text = "Código"
        Grid1.Col = 1
        Grid1.Text = "T"
        Grid1.Col = 2
        If HSIS.CustomID = "CST0068" Then
            Grid1.Text = "Descr. do Recurso Utilizado"
        Else
            Grid1.Text = "Descr. do Recurso"
        End If

        Grid1.Col = 3
        Grid1.Text = "Qtd."
        Grid1.Col = 4
        Grid1.Text = "Vlr. Unit."

        sMontaGrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' todas as janelas filhas

        On Error Resume Next

        ' Closing the list also unloads the movement window. Errors are ignored so the list still
        ' closes.
        VBLibrary.VB6Methods.Unload6(fRecursosMovimento)

    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click
        Grid1.Col = 0
        'UPGRADE_WARNING: Couldn't resolve default property of object Grid1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If Grid1.Text = "" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object CRTBAR1.CR_ClicaBotao. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CRTBAR1.CR_ClicaBotao(7)
            cmdMovimento.Enabled = False
            T_TRN.T_recCodRecurso = ""
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object Grid1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recCodRecurso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            T_TRN.T_recCodRecurso = Grid1.Text

            Grid1.Col = 1
            'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recTipoRecurso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object Grid1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            T_TRN.T_recTipoRecurso = Grid1.Text
            Grid1.Col = 2
            'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recDenominacao. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object Grid1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            T_TRN.T_recDenominacao = Grid1.Text

            'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recTipoRecurso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If T_TRN.T_recTipoRecurso = "C" Then
                cmdMovimento.Enabled = True
            Else
                cmdMovimento.Enabled = False
            End If
            CRTBAR1.CR_SetBotao(5, 1)
            CRTBAR1.CR_SetBotao(7, 1)
            CRTBAR1.CR_SetBotao(4, 1)
            CRTBAR1.CR_SetBotao(3, 2)
            CRTBAR1.CR_SetBotao(10, 2)
        End If
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick

        Grid1.Col = 0
        'UPGRADE_WARNING: Couldn't resolve default property of object Grid1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If Grid1.Text = "" Then
            'UPGRADE_WARNING: Couldn't resolve default property of object CRTBAR1.CR_ClicaBotao. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CRTBAR1.CR_ClicaBotao(7)
            'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recCodRecurso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            T_TRN.T_recCodRecurso = ""
            Exit Sub
        End If

        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivEdita, 0) Then
            CRTBAR1.CR_SetBotao(5, 1)
            CRTBAR1.CR_SetBotao(7, 1)
            CRTBAR1.CR_SetBotao(4, 1)
            CRTBAR1.CR_SetBotao(3, 2)
            CRTBAR1.CR_SetBotao(10, 2)
            'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recCodRecurso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            T_TRN.T_recCodRecurso = ""
            Exit Sub
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' carrega as variaveis globais de trabalho

        Grid1.Col = 1
        'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recTipoRecurso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object Grid1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        T_TRN.T_recTipoRecurso = Grid1.Text
        Grid1.Col = 3
        'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recQuantidade. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object Grid1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        T_TRN.T_recQuantidade = CDbl(Grid1.Text)
        Grid1.Col = 4
        'UPGRADE_WARNING: Couldn't resolve default property of object T_TRN.T_recVlrUnit. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object Grid1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        T_TRN.T_recVlrUnit = CDbl(Grid1.Text)

        T_TRN.T_ModoOperacao = 0
        fRecursoEdita.Show(1, Nothing)
        Me.Refresh()

        If T_TRN.T_Retorno Then
            ' This handler covers only the save. Any error raised before it is not handled in this
            ' routine.
            On Error GoTo ERR_FREE_CAD_COL_Click
            With oRec
                .CodEmpresa = P_EmpCurso
                .CodRecurso = T_TRN.T_recCodRecurso
                .Descricao = T_TRN.T_recDenominacao
                .QtdExistente = T_TRN.T_recQuantidade
                .ValorUnitario = T_TRN.T_recVlrUnit
                .TipoRecurso = T_TRN.T_recTipoRecurso
                .Salva(2)

                If .Retorno > 2 Then
                    oErr.CR_Msg(.Retorno, 16, "Salva")
                ElseIf .Retorno = 0 Then
                    oAudit.CR_Registra("Recursos/Edita/Cód.:" & T_TRN.T_recCodRecurso)
                    sMontaGrid()
                End If
            End With
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        ' Runs on success and on a declined or failed save alike, returning the toolbar to its
        ' state with nothing selected.
        CRTBAR1.CR_ClicaBotao(7)
        Exit Sub

ERR_FREE_CAD_COL_Click:
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Atualização")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Refills the grid with every resource of P_EmpCurso. On failure it shows the error and
    ''' restores the cursor.
    ''' </summary>
    Private Sub sMontaGrid()
        On Error GoTo ERR_SMONTAGRID

        Dim iIndice As Short

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With Grid1
            ' Cutting to 1 row discards all data rows and keeps only header row 0. The grid is
            ' then regrown to fill its height.
            .Rows = 1
            .Rows = CInt(.Height / 235)

            With oRec
                .CodEmpresa = P_EmpCurso

                .TotalSet = True
                .MontaSet()

                If .Retorno = 0 Then
                    iIndice = 1

                    ' Reads rows until the record object returns a non-zero Retorno, including on
                    ' an empty result.
                    Do While .Retorno = 0

                        Grid1.Row = iIndice
                        Grid1.Col = 0
                        Grid1.Text = .CodRecurso
                        Grid1.Col = 1
                        Grid1.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
                        Grid1.Text = .TipoRecurso
                        Grid1.Col = 2
                        Grid1.Text = .Descricao

                        Grid1.Col = 3
                        Grid1.set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter)
                        ' Quantities show four decimals and values two; for example, 1234.5
                        ' appears as "1,234.5000" and "1,234.50".
                        Grid1.Text = VBLibrary.VB6Methods.Format6(.QtdExistente, "#,##0.0000", 0, 0)

                        Grid1.Col = 4
                        Grid1.set_ColAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter)
                        Grid1.Text = VBLibrary.VB6Methods.Format6(.ValorUnitario, "#,##0.00", 0, 0)

                        iIndice = iIndice + 1
                        ' Adds a row once the next index passes the last row. For example, with
                        ' Rows = 14 the data rows are 1 to 13; after row 13, iIndice = 14 > 13
                        ' gives Rows = 15. Leftover rows keep an empty code column.
                        If iIndice > (Grid1.Rows - 1) Then
                            'UPGRADE_WARNING: Couldn't resolve default property of object iIndice. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            Grid1.Rows = iIndice + 1
                        End If

                        .LeProximo()

                    Loop
                End If

            End With

        End With

FIM_SMONTAGRID:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

ERR_SMONTAGRID:
        iIndice = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        Resume FIM_SMONTAGRID
    End Sub

End Class
