' Lists the participants of a course event and lets the user open the individual evaluation form
' for one of them. The course picklist (index 2) must be used first, because it enables the event
' picklist (index 0). Both results come back through PL1_Change, and choosing an event fills the
' grid through oEvePart. Clicking a grid row copies that participant into the shared T_TRN fields
' and changes the toolbar state. EDITA then opens f77AvalEficFichaIndiv modally, and ORDCOD or
' ORDNOME reload the grid in a different order.
Partial Friend Class f77AvalEficParticipantes
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Record-set object for the participant query; its connection is set in Form_Load, before any
    ''' MontaSet call.
    ''' </summary>
    Dim oEvePart As New oEventoPartic
    Dim liModoLista As Short
    ''' <summary>
    ''' Course and event codes of the last load, copied from the text boxes in
    ''' sCarregaParticipantes.
    ''' </summary>
    Dim CdCurso As String = ""
    Dim CdEvento As String = ""
    Dim lfLoading As Boolean
    Dim lsUsrPrivInd As String = ""
    Dim liModoEdicao As Short
    '*************************************************
    Dim iOrdem As Short

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_002, cmdPlist_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Setting Rows to 1 drops every data row, and the grid is then regrown to blank rows sized to
    ''' its height, so a height of 2350 gives 10 rows.
    ''' </summary>
    Private Sub sSetTela(ByVal pModo As Boolean)

        grPart.Rows = 1
        grPart.Rows = grPart.Height / 235

        grPart.Enabled = pModo



        CRTBAR1.CR_SetBarra("020000022")


    End Sub

    ''' <summary>
    ''' Configures the shared picklist PL1 for the button pressed and activates it. Index is stored
    ''' in .Indice and comes back as Indice in PL1_Change, which also restores the mouse pointer set
    ''' to 11 here.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        Dim lsSQL As String = ""

        Me.MousePointer = 11


        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            .Tipo = CRPLst80.crEnumTipoPickList.crPLSeleciona
            .Indice = Index
            '-------------------------------------------------------
            '*** propriedades diferentes p/ cada picklist
            '-------------------------------------------------------
            Select Case Index

                Case 0 'Eventos 

                    ' The grid stays disabled until a later participant load finishes.
                    Call sSetTela(False)


                    .Titulo = "Eventos"

                    .Campo1 = "eveCodEvento"
                    .Campo2 = "eveTituloEvento"

                    ' Doubling apostrophes keeps a value such as O'Neil inside the SQL literal as
                    ' O''Neil.
                    lsSQL = "TRN_EVENTO WHERE eveCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"

                    lsSQL = lsSQL & " AND eveCodCurso='" & Replace(Me.txCodCurso.Text, "'", "''") & "'"

                    .Sql = lsSQL
                    .SqlOrdCod = "ORDER BY eveCodEvento ASC"
                    .SqlOrdAlfa = "ORDER BY eveTituloEvento ASC"


                Case 2 'Cursos 

                    Call sSetTela(False)

                    ' Choosing a new course invalidates the current event, so the event picklist
                    ' stays off until PL1_Change re-enables it on a successful course pick.
                    Me.cmdPlist(0).Enabled = False
                    Me.txCdEvento.Text = ""


                    .Titulo = "Cursos"

                    .Campo1 = "crsCodCurso"
                    .Campo2 = "crsTituloCurso"

                    .Sql = "TRN_CURSO " _
                            & "WHERE crsCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "' AND " _
                            & "(crsHabilitado = 0 OR crsHabilitado Is Null)"

                    .SqlOrdCod = "ORDER BY crsCodCurso ASC"
                    .SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"


            End Select
            '-------------------------------------------------------
            .Ativa()
        End With
    End Sub

    ''' <summary>
    ''' Fills the grid from the current course and event text, using iOrdem for the order. On error
    ''' it reports through oErr and resumes at L0, which leaves the grid disabled.
    ''' </summary>
    Private Sub sCarregaParticipantes()

        On Error GoTo L1

        Dim iLinGrid As Short


        iLinGrid = 0

        Me.MousePointer = 11
        lfLoading = True

        Call sSetTela(False)

        CdCurso = Me.txCodCurso.Text
        CdEvento = Me.txCdEvento.Text


        With oEvePart

            .CodEmpresa = P_EmpCurso
            .CodCurso = Me.txCodCurso.Text
            .CodEvento = Me.txCdEvento.Text


            .OrdemSet = iOrdem
            .TotalSet = True
            ' MontaSet positions on the first record, and Retorno stays 0 while there is a current
            ' record.
            .MontaSet()

            ' Row 0 is the header, so the first participant goes to row 1.
            Do While .Retorno = 0
                iLinGrid = iLinGrid + 1

                ' Adds a row only when the records outnumber the blank rows created by sSetTela.
                If (iLinGrid > grPart.Rows - 1) Then
                    grPart.Rows = iLinGrid + 1
                End If

                grPart.Row = iLinGrid

                grPart.Col = 0
                grPart.Text = .Matricula

                grPart.Col = 1
                grPart.Text = .NomePessoa

                grPart.Col = 2
                ' Codes 0 to 5 map to status text; any other value writes nothing to column 2.
                If .Situacao = 0 Then
                    grPart.Text = "Em Andamento"
                ElseIf .Situacao = 1 Then
                    grPart.Text = "Concluído"
                ElseIf .Situacao = 2 Then
                    grPart.Text = "Abandonado"
                ElseIf .Situacao = 3 Then
                    grPart.Text = "Incompleto"
                ElseIf .Situacao = 4 Then
                    grPart.Text = "Inscrito"
                ElseIf .Situacao = 5 Then
                    grPart.Text = "Não Participou"
                End If

                grPart.Col = 3
                ' Column 3 has width 0, so the person code is hidden but still readable by
                ' grPart_Click.
                grPart.Text = .CodPessoa



                .LeProximo()

                ' Yields to the UI once per record so the form repaints during long loads.
                VBLibrary.VB6Methods.DoEvents6()
            Loop

        End With

        grPart.Enabled = True

        CRTBAR1.CR_SetBarra("020000011")
L0:
        Me.MousePointer = 0

        Exit Sub
L1:
        oErr.CR_ExibeErros(Err().Number, Err().Description, _
                           16, _
                           "Carrega Participantes", _
                           0)
        Resume L0
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L6
        Select Case button.Key
            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"

                '*** Botão de OK mais painel ***

                CRTBAR1.CR_SetBarra("020000011")

                ' The modal Show blocks here until the evaluation form closes.
                f77AvalEficFichaIndiv.Show(1)

            Case "CANCELA"

                '*** Botão de OK mais painel ***

                CRTBAR1.CR_SetBarra("020000011")


                ' Clears the participant selection kept in T_TRN.
                T_TRN.T_aveCodPessoa = 0

            Case "ORDCOD"

                iOrdem = 0
                ' Reloads with the course and event currently in the text boxes.
                Call sCarregaParticipantes()

            Case "ORDNOME"

                iOrdem = 1
                Call sCarregaParticipantes()

        End Select
L5:
        Me.MousePointer = 0



        Exit Sub
L6:
        oErr.CR_ExibeErros(Err().Number, Err().Description, _
                           16, _
                           "Operação", _
                           0)
        Resume L5

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 45
        Me.Left = 45

        lsUsrPrivInd = T_TRN.T_Priv.AvalEficTabInd


        Me.CRTBAR1.CR_SetBarra("020000022")

        ' For this CustomID value the course and event labels use different captions; the doubled
        ' ampersand shows as one character.
        If HSIS.CustomID = "CST0068" Then
            Me.lblTitCurso.Caption = "Ação de T&&D"
            Me.lblTitEvento.Caption = "Agenda"
        End If

        Me.lblEvento.Caption = ""

        Me.lblCurso.Caption = ""


        iOrdem = 0

        With grPart

            .Rows = .Height / 235
            .Cols = 4

            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter


            .ColWidth(0) = 1200
            .ColWidth(1) = 4900
            .ColWidth(2) = 1500
            ' Width 0 hides the person code column.
            .ColWidth(3) = 0 'Cod.Pessoa


            .Row = 0
            .Col = 0
            .Text = "Matricula"
            .Col = 1
            .Text = "Nome"
            .Col = 2
            .Text = "Situação"



        End With

        With oEvePart

            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse


        End With

        T_TRN.T_aveCodPessoa = False
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

    End Sub



    ''' <summary>
    ''' A click on a row with no registration number triggers the toolbar's include button instead
    ''' of selecting a row.
    ''' </summary>
    Private Sub grPart_Click() Handles grPart.Click

        With grPart

            .Col = 0

            If .Text = "" Then

                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crOpIncluir)

                Exit Sub

            End If

            ' The registration number, name and person code of the clicked row are copied into
            ' T_TRN for use outside this form.
            T_TRN.T_aveNroMatric = .Text

            .Col = 1
            T_TRN.T_aveNomePessoa = .Text

            .Col = 3
            T_TRN.T_aveCodPessoa = .Text


            .Col = 0
            ' Selects columns 0 to Cols-1, so the whole row is highlighted.
            .ColSel = .Cols - 1

            CRTBAR1.CR_SetBarra("010000011")


        End With

    End Sub

    Private Sub grPart_DblClick() Handles grPart.DblClick
        ' Editar becomes available only after grPart_Click has selected a row, so a double-click
        ' on a blank row does nothing.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crOpEditar) = True Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crOpEditar)
        End If
    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        On Error Resume Next
        ' Status True means an item was picked. Indice 2 is the course picklist, and any other
        ' index is treated as the event picklist, which triggers the load.
        If Status = True Then
            If Indice = 2 Then

                Me.txCodCurso.Text = PL1.Retorno1
                Me.lblCurso.Caption = PL1.Retorno2

                Me.cmdPlist(0).Enabled = True

                T_TRN.T_aveCodCurso = Me.txCodCurso.Text
            Else

                Me.txCdEvento.Text = PL1.Retorno1
                T_TRN.T_aveCodEvento = Me.txCdEvento.Text

                Me.lblEvento.Caption = PL1.Retorno2

                sCarregaParticipantes()

                CRTBAR1.CR_SetBarra("020000011")

            End If

        Else

            ' Status False clears the fields linked to the picklist that was dismissed. For the
            ' course picklist this also disables event picking again.
            If Indice = 0 Then
                Me.txCdEvento.Text = ""
                Me.lblEvento.Caption = ""
                T_TRN.T_aveCodEvento = ""

            ElseIf Indice = 2 Then

                Me.txCdEvento.Text = ""

                Me.cmdPlist(0).Enabled = False

                Me.lblEvento.Caption = ""
                T_TRN.T_aveCodCurso = ""

            End If

        End If

        Me.MousePointer = 0
    End Sub

    ''' <summary>
    ''' Reports picklist errors and restores the pointer, because PL1_Change may not run after the
    ''' error.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        oErr.CR_TrataErros(CodErro, Descricao, _
                           16, _
                           "Picklist")
        Me.MousePointer = 0
    End Sub


End Class
