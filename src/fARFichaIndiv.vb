' Runs the screen for keying the answers of numbered individual reaction-evaluation sheets. The
' user picks a course, an event and the sheet form linked to that event, through the PL1 pick
' lists or by typing codes and pressing Enter. sCarregaQuestoes then fills the grid and the shared
' T_TRN.T_QST array row for row, and sCarregaRespostas shows the stored answer of each question
' for the sheet number in txNroFicha. It must run after sCarregaQuestoes, because it reads T_QST
' and GridMax. Picking a question and a value, then Save, writes the answer through oFchInd and
' refreshes the grid.
Imports VBLibrary

Friend Class fARFichaIndiv
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Grid row picked by the last click on a non-empty cell; it is copied into txQuestao as the
    ''' question number.
    ''' </summary>
    Dim GridIndex As Short
    ''' <summary>
    ''' Number of questions loaded by sCarregaQuestoes; it bounds every loop over T_QST and the
    ''' accepted question numbers 1..GridMax.
    ''' </summary>
    Dim GridMax As Short
    ''' <summary>
    ''' True when the selected question has TpResp = 1 (free text). It decides how Save fills the
    ''' answer record and whether the column range check runs.
    ''' </summary>
    Dim RespTexto As Boolean
    ''' <summary>
    ''' oEve, oQst and oFchInd only get their connection in Form_Load, so nothing may use them
    ''' before the form loads.
    ''' </summary>
    Dim oEve As New o76TrnEventos
    Dim oQst As New oARFichaDetalhe
    Dim oFchInd As New oARFichaIndiv
    ''' <summary>
    ''' Privilege read in Form_Load and checked for write access before each Save.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_003, cmdPlist_004, cmdPlist_001, cmdPlist_000, cmdPlist_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Copies the current course, event and sheet codes into shared T_TRN fields before showing the
    ''' comments form modally, so that form can read them; errors are ignored.
    ''' </summary>
    Private Sub cmdComents_Click() Handles cmdComents.Click
        On Error Resume Next
        T_TRN.T_arcCodCurso = txCodCurso.Text
        T_TRN.T_arcCodEvento = txCdEvento.Text
        T_TRN.T_arcCodFicha = txCodFicha.Text
        fARFichaComents.Show(VBRUN.FormShowConstants.vbModal, Nothing)
    End Sub
    ''' <summary>
    ''' Steps back one sheet number and clamps at 1: from 1 the text becomes 0, is reset to 1, and
    ''' the back button is disabled. The question and value boxes are cleared and Save is disabled
    ''' before the answers reload.
    ''' </summary>
    Private Sub cmdFichaAnt_Click() Handles cmdFichaAnt.Click
        On Error Resume Next
        txQuestao.Text = ""
        txValor.Text = ""
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA, CRToolBar80.crEnumTBBotaoStatus.TBBOTST_DESABILITADO)
        txNroFicha.Text = txNroFicha.Text - 1
        If txNroFicha.Text = 0 Then
            txNroFicha.Text = 1
            cmdFichaAnt.Enabled = False
        End If
        sCarregaRespostas()
        txQuestao.SetFocus()
    End Sub
    Private Sub cmdLimpaFicha_Click() Handles cmdLimpaFicha.Click
        Dim liRet As Short
        Dim liNroFicha As Short
        If Trim(txNroFicha.Text) <> "" Then
            MyBase.MousePointer = VBRUN.MousePointerConstants.vbHourglass
            ' Keeps the typed number, because BuscaUltimaFicha overwrites the text box just below.
            liNroFicha = txNroFicha.Text
            With oFchInd
                .CodEmpresa = P_EmpCurso
                .CodCurso = txCodCurso.Text
                .CodEvento = txCdEvento.Text
                .CodFicha = txCodFicha.Text
                txNroFicha.Text = .BuscaUltimaFicha()
                If txNroFicha.Text > 0 Then
                    ' Deletion goes ahead only when CR_Msg returns 6; any other reply leaves the
                    ' last sheet number in the box.
                    If oErr.CR_Msg(12, 292, "Confirmação") = 6 Then
                        .NroFicha = txNroFicha.Text
                        .Exclui(0)
                        ' After a successful delete, questions and answers reload starting again
                        ' at sheet 1.
                        If .Retorno = 0 Then
                            txNroFicha.Text = 1
                            sCarregaQuestoes()
                            sCarregaRespostas()
                        End If
                    End If
                Else
                    ' No stored sheet exists, so the number the user had is put back.
                    txNroFicha.Text = liNroFicha
                End If
            End With
            MyBase.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub
    ''' <summary>
    ''' Sets up the shared pick list PL1 for one picker button and opens it with Ativa; the choice
    ''' comes back in PL1_Change with the same Indice. Values built into the SQL have single quotes
    ''' doubled so they stay inside their literals.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        Dim qCmd As String = ""
        MyBase.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
            .Tipo = CRPLst80.crEnumTipoPickList.PLTIPO_PadraoDuplo
            .Indice = Index
            Select Case Index
                Case 0
                    .Titulo = "Cursos"
                    .Campo1 = "crsCodCurso"
                    .Campo2 = "crsTituloCurso"
                    ' Lists only courses of the current company whose crsHabilitado is 0 or null.
                    .Sql = "TRN_CURSO WHERE crsCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
                    .SqlOrdCod = "ORDER BY crsCodCurso ASC"
                    .SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"
                Case 1
                    .Titulo = "Eventos"
                    .Campo1 = "eveCodEvento"
                    .Campo2 = "eveTituloEvento"
                    qCmd = "TRN_EVENTO WHERE eveCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                    qCmd = qCmd & " AND eveCodCurso='" & Replace(txCodCurso.Text, "'", "''") & "'"
                    .Sql = qCmd
                    .SqlOrdCod = "ORDER BY eveCodEvento ASC"
                    .SqlOrdAlfa = "ORDER BY eveTituloEvento ASC"
                Case 2
                    .Titulo = "Fichas de Aval. Reação"
                    .Campo1 = "fahCodFicha"
                    .Campo2 = "fahDenominacao"
                    .Sql = "TRN_AVALREACAO_FICHAHDR"
                    .SqlOrdCod = "ORDER BY fahCodFicha ASC"
                    .SqlOrdAlfa = "ORDER BY fahDenominacao ASC"
                Case 3
                    ' Lists the distinct sheet numbers already stored for the current course,
                    ' event and sheet form.
                    .Titulo = "Fichas Numeradas Individuais"
                    .Campo1 = "DISTINCT ariNroFicha"
                    .Campo2 = "ariCodFicha"
                    .TituloCol1 = "Numeração"
                    .TituloCol2 = "Código da Ficha"
                    qCmd = "TRN_AVALREACAO_INDIV WHERE ariCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                    qCmd = qCmd & " AND ariCodCurso='" & Replace(txCodCurso.Text, "'", "''") & "'"
                    qCmd = qCmd & " AND ariCodEvento='" & Replace(txCdEvento.Text, "'", "''") & "'"
                    qCmd = qCmd & " AND ariCodFicha='" & Replace(txCodFicha.Text, "'", "''") & "'"
                    .Sql = qCmd
                    .SqlOrdCod = "ORDER BY ariNroFicha ASC"
                Case 4
                    ' Without a selected question there is no question type to filter on, so the
                    ' picker is not opened.
                    If txQuestao.Text = "" Then
                        MyBase.MousePointer = VBRUN.MousePointerConstants.vbDefault
                        Exit Sub
                    End If
                    With PL1
                        .Tipo = CRPLst80.crEnumTipoPickList.PLTIPO_PadraoDuplo
                        .Titulo = "Resposta"
                        .TituloCol1 = "Cód. Resposta"
                        .TituloCol2 = "Denominação"
                        .Campo1 = "titNroOrdem"
                        .Campo2 = "titTituloColuna"
                        ' T_QST is indexed by the question number typed or picked; the list shows
                        ' the answer columns of that question's type.
                        qCmd = "TRN_TPQUESTAO_TITCOL WHERE titTipoQuestao=" & T_TRN.T_QST(txQuestao.Text).TpQst
                        .Sql = qCmd
                        .SqlOrdCod = "ORDER BY titNroOrdem ASC"
                    End With
            End Select
            .Ativa()
        End With
    End Sub
    ''' <summary>
    ''' Loads the answer record for the current company, course, event, sheet form, sheet number and
    ''' the given question code. Mode 1 returns the stored text, any other mode the stored column; a
    ''' nonzero Retorno returns "". Callers pass the question's TpResp as the mode, so text
    ''' questions get text.
    ''' </summary>
    Private Function fBuscaResposta(ByVal pModoTexto As Short, ByVal pCdQst As Short) As String
        On Error Resume Next
        With oFchInd
            .CodEmpresa = P_EmpCurso
            .CodCurso = txCodCurso.Text
            .CodEvento = txCdEvento.Text
            .CodFicha = txCodFicha.Text
            .NroFicha = txNroFicha.Text
            .CodQuestao = pCdQst
            .MontaSet()
            If .Retorno = 0 Then
                If pModoTexto = 1 Then
                    fBuscaResposta = .TextoResposta
                Else
                    fBuscaResposta = .ColunaResposta
                End If
            Else
                fBuscaResposta = ""
            End If
        End With
    End Function
    ''' <summary>
    ''' Writes the answer title of each loaded question into grid column 2 for the sheet number in
    ''' txNroFicha. Text questions always show "&lt;texto&gt;"; numeric ones show "N/R" when no
    ''' title is found.
    ''' </summary>
    Private Sub sCarregaRespostas()
        Dim liLinha As Short
        Dim liCol As Short
        Dim lcTitResp As String = ""
        Dim liCdQst As Short
        On Error GoTo ProcError
        MyBase.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' With GridMax 0 the loop is skipped and the grid is left as it is.
        For liLinha = 1 To GridMax
            With grQuest
                .Row = liLinha
                .Col = 2
                .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                liCdQst = T_TRN.T_QST(liLinha).CdQst
                If T_TRN.T_QST(liLinha).TpResp = 0 Then
                    ' The stored column string is passed through Val, so a missing answer ("") is
                    ' looked up as column 0.
                    lcTitResp = T_Main.oTRNObj.TRN_fGetTituloResp(T_TRN.T_QST(liLinha).TpQst, Val(fBuscaResposta(T_TRN.T_QST(liLinha).TpResp, liCdQst)))
                    If lcTitResp = "" Then
                        .Text = "N/R"
                    Else
                        .Text = lcTitResp
                    End If
                Else
                    .Text = "<texto>"
                End If
            End With
        Next
ProcExit:
        MyBase.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Errors are reported, then control resumes at ProcExit so the hourglass is always reset.
ProcError:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Respostas")
        Resume ProcExit
    End Sub
    ''' <summary>
    ''' Rebuilds the grid and T_QST from the questions of the current sheet form. Grid row i and
    ''' T_QST(i) describe the same question, and grQuest_Click and the Save loop rely on that
    ''' pairing. Hidden columns 3 and 4 keep the question code and column count.
    ''' </summary>
    Private Sub sCarregaQuestoes()
        Dim liLinha As Short
        Dim liColunas As Short
        On Error GoTo ProcError
        MyBase.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With grQuest
            .Rows = 1
            ' Setting Rows to 1 first drops old rows, then the grid is sized to its visible
            ' height: a height of 2300 gives 10 rows.
            .Rows = .Height / 230
        End With
        With oQst
            .CodFicha = txCodFicha.Text
            .TotalSet = True
            .OrdemSet = 0
            .MontaSet()
            liLinha = 1
            liColunas = 0
            ' Index 0 of T_QST is never used; the array grows by one with ReDim Preserve for each
            ' further question.
            ReDim T_TRN.T_QST(1)
            GridMax = 0
            While .Retorno = 0
                With grQuest
                    liColunas = liColunas + 1
                    If liColunas > 1 Then
                        ReDim Preserve T_TRN.T_QST(liColunas)
                    End If
                    'Preenchimento da Grid...
                    .Row = liLinha
                    .Col = 0
                    .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = liColunas
                    'Preenchimento da Estrutura...
                    T_TRN.T_QST(liColunas).CdQst = oQst.OrdemQuestao
                    T_TRN.T_QST(liColunas).CdQst = oQst.CodQuestao
                    T_TRN.T_QST(liColunas).Cols = oQst.TotalColunas()
                    T_TRN.T_QST(liColunas).TpQst = oQst.TipoQuestao
                    T_TRN.T_QST(liColunas).TpResp = oQst.TipoResposta
                    'Preenchimento das Outras Colunas da Grid...
                    .Col = 1
                    .Text = oQst.Texto & oQst.Texto1
                    .Col = 3
                    .Text = T_TRN.T_QST(liColunas).CdQst
                    .Col = 4
                    .Text = T_TRN.T_QST(liColunas).Cols
                    GridMax += 1
                    liLinha = liLinha + 1
                    ' Adds a row when the next row would pass the last one, so any number of
                    ' questions fits.
                    If liLinha > .Rows - 1 Then .Rows = liLinha + 1
                End With
                ' Advances oQst; the loop ends when Retorno becomes nonzero, which is also how an
                ' empty form yields GridMax 0.
                .LeProximo()
            End While
        End With
        ' With questions loaded the sheet number starts at 1 and the sheet-number picker is
        ' enabled; otherwise both are cleared.
        If GridMax > 0 Then
            txNroFicha.Text = 1
            cmdPlist(3).Enabled = True
        Else
            txNroFicha.Text = ""
            cmdPlist(3).Enabled = False
        End If
        cmdComents.Enabled = True
        frEdicao.Enabled = True
ProcExit:
        MyBase.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ProcError:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume ProcExit
    End Sub
    ''' <summary>
    ''' Entering a picker clears its field and every field that depends on it. For the course
    ''' picker, clearing txCodCurso also clears txCdEvento, and txCdEvento_Change then clears the
    ''' sheet form and the grid.
    ''' </summary>
    Private Sub cmdPlist_GotFocus(ByRef Index As Short)
        If Index = 1 Or Index = 2 Then
            sLimpaTela()
        End If
        Select Case Index
            Case 0
                txCodCurso.Text = ""
                lblCurso.Caption = ""
                txCdEvento.Text = ""
                lblEvento.Caption = ""
                cmdPlist(1).Enabled = False
                cmdPlist(2).Enabled = False
            Case 1
                txCdEvento.Text = ""
                lblEvento.Caption = ""
                txCodFicha.Text = ""
                lblFicha.Caption = ""
                cmdPlist(2).Enabled = False
            Case 2
                txCodFicha.Text = ""
                lblFicha.Caption = ""
        End Select
    End Sub
    ''' <summary>
    ''' Moves to the next sheet number with no upper limit and re-enables the back button. The text
    ''' box value is converted implicitly for the addition.
    ''' </summary>
    Private Sub cmdProxFicha_Click() Handles cmdProxFicha.Click
        On Error Resume Next
        txQuestao.Text = ""
        txValor.Text = ""
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA, CRToolBar80.crEnumTBBotaoStatus.TBBOTST_DESABILITADO)
        txNroFicha.Text = txNroFicha.Text + 1
        cmdFichaAnt.Enabled = True
        sCarregaRespostas()
        txQuestao.SetFocus()
    End Sub
    ''' <summary>
    ''' Handles the toolbar buttons. Only SAI (close) and SALVA do anything; INCLUI, EDITA, CANCELA
    ''' and EXCLUI fall through with no action.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo ProcError
        Dim liLinha, liCdFic, liCdQst, liCol, liRet As Integer
        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI", "EDITA"
            Case "SALVA"
                ' Save checks, in this order: write privilege, a sheet number, a question number
                ' in 1..GridMax, a value, and for numeric answers a value no greater than the
                ' question's column count. Example: with Cols = 5, a value of 6 is rejected.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.escrita, 0) = False Then Exit Sub
                If Trim(txNroFicha.Text) = "" Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    txNroFicha.SetFocus()
                    Exit Sub
                End If
                If Trim(txQuestao.Text) = "" Then
                    oErr.CR_Msg(152, 16, "Crítica")
                    Exit Sub
                Else
                    If Val(txQuestao.Text) < 1 Or Val(txQuestao.Text) > GridMax Then
                        oErr.CR_Msg(488, 16, "Crítica")
                        Exit Sub
                    Else
                        If Trim(txValor.Text) = "" Then
                            oErr.CR_Msg(152, 16, "Crítica")
                            txValor.SetFocus()
                            Exit Sub
                        Else
                            If RespTexto = False Then
                                If Val(txValor.Text) > T_TRN.T_QST(txQuestao.Text).Cols Then
                                    VB6Methods.MsgBox6("Valor inválido!", MsgBoxStyle.Critical, "Crítica")
                                    txValor.SetFocus()
                                    Exit Sub
                                End If
                            End If
                            'Inclusão ou alteração quando do alcance da questão...
                            MyBase.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                            With oFchInd
                                .CodEmpresa = P_EmpCurso
                                .CodCurso = txCodCurso.Text
                                .CodEvento = txCdEvento.Text
                                .CodFicha = txCodFicha.Text
                                .NroFicha = txNroFicha.Text
                                .CodQuestao = T_TRN.T_QST(txQuestao.Text).CdQst
                                ' A text answer is stored as column 1 plus the text; a numeric
                                ' answer stores the column and empty text.
                                If RespTexto = True Then
                                    .ColunaResposta = 1
                                    .TextoResposta = txValor.Text
                                Else
                                    .ColunaResposta = txValor.Text
                                    .TextoResposta = ""
                                End If
                                .BuscaChave()
                                .Salva(-1)
                                ' Retorno is copied now because oFchInd is reused by the loop
                                ' below.
                                liRet = .Retorno
                            End With
                            ' Salva has already reported a failure; nothing more is written.
                            If liRet <> 0 Then GoTo ProcExit
                            'Gravação de Questões que nao alcançaram media em branco...
                            For liLinha = 1 To GridMax
                                With grQuest
                                    .Row = liLinha
                                    .Col = 3
                                    liCdFic = Val(.Text)
                                    .Col = 4
                                    liCol = Val(.Text)
                                    If T_TRN.T_QST(liLinha).TpResp = 0 Then
                                        If T_Main.oTRNObj.TRN_fGetTituloResp(T_TRN.T_QST(liLinha).TpQst, Val(fBuscaResposta(T_TRN.T_QST(liLinha).TpResp, liCdFic))) = "" Then
                                            With oFchInd
                                                .CodEmpresa = P_EmpCurso
                                                .CodCurso = txCodCurso.Text
                                                .CodEvento = txCdEvento.Text
                                                .CodFicha = txCodFicha.Text
                                                .NroFicha = txNroFicha.Text
                                                .CodQuestao = liCdFic
                                                .ColunaResposta = liCol + 1
                                                If .BuscaChave() = False Then
                                                    .Salva(1)
                                                End If
                                            End With
                                        End If
                                    End If
                                End With
                            Next
                            ' The grid is refreshed and the inputs are reset so the next question
                            ' can be keyed at once.
                            sCarregaRespostas()
                            txValor.Text = ""
                            txQuestao.Text = ""
                            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA, CRToolBar80.crEnumTBBotaoStatus.TBBOTST_DESABILITADO)
                            txQuestao.SetFocus()
                        End If
                    End If
                End If
            Case "CANCELA", "EXCLUI"
        End Select
ProcExit:
        MyBase.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ProcError:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume ProcExit
    End Sub
    ''' <summary>
    ''' Wires the three data objects to the login connection, reads the privilege, and lays out the
    ''' grid with five columns. Columns 3 and 4 have width 0, so they hold data without being seen.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 45
        Me.Left = 45
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("2222200")
        lsUsrPrivInd = T_TRN.T_Priv.AvalReacTabInd
        oEve.BDConexao = CR77LibLogin.HSIS.BDConexao
        oEve.BDClasse = CR77LibLogin.HSIS.BDClasse
        oQst.BD = CR77LibLogin.HSIS.BDConexao
        oQst.TipoBanco = CR77LibLogin.HSIS.BDClasse
        oFchInd.BD = CR77LibLogin.HSIS.BDConexao
        oFchInd.TipoBanco = CR77LibLogin.HSIS.BDClasse
        lblQuestao.Caption = ""
        lblCurso.Caption = ""
        lblEvento.Caption = ""
        lblFicha.Caption = ""
        cmdComents.Enabled = False
        With grQuest
            .Rows = .Height / 230
            .FixedCols = 1
            .FixedRows = 1
            .Cols = 5
            .Row = 0
            .Col = 0
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 450
            .Text = "Q#"

            .Col = 1
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(1) = 6600
            .Text = "Texto da Questão"

            .Col = 2
            .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(2) = 2450
            .Text = "Resposta"

            .Col = 3
            .ColWidth(3) = 0
            .Text = ""

            .Col = 4
            .ColWidth(4) = 0
            .Text = ""
        End With
    End Sub
    ''' <summary>
    ''' Clears the grid to empty visible rows, clears the inputs, and disables the edit frame, Save
    ''' and comments. It runs whenever the event or sheet selection changes.
    ''' </summary>
    Private Sub sLimpaTela()
        With grQuest
            .Rows = 1
            .Rows = .Height / 230
        End With
        txQuestao.Text = ""
        txValor.Text = ""
        txNroFicha.Text = ""
        frEdicao.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA, CRToolBar80.crEnumTBBotaoStatus.TBBOTST_DESABILITADO)
        cmdComents.Enabled = False
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' Clicking a filled cell selects that row's question: the row number is also its T_QST index.
    ''' The current answer is loaded and the value box is sized for text or column input. For
    ''' numeric questions whose current value has no title, the answer picker opens straight away.
    ''' </summary>
    Private Sub grQuest_Click() Handles grQuest.Click
        Dim lcTipoDescr As String
        ' An empty cell clears the selection and disables Save.
        If grQuest.Text = "" Then
            txQuestao.Text = ""
            txValor.Text = ""
            lblQuestao.Caption = ""
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA, CRToolBar80.crEnumTBBotaoStatus.TBBOTST_DESABILITADO)
        Else
            GridIndex = grQuest.Row
            grQuest.Col = 0
            txQuestao.Text = GridIndex
            grQuest.Col = 1
            lblQuestao.Caption = grQuest.Text
            If T_TRN.T_QST(txQuestao.Text).TpResp = 1 Then
                RespTexto = True
                txValor.Width = 8100
                txValor.Text = fBuscaResposta(T_TRN.T_QST(txQuestao.Text).TpResp, T_TRN.T_QST(txQuestao.Text).CdQst)
                cmdPlist(4).Visible = False
            Else
                RespTexto = False
                txValor.Width = 450
                txValor.Text = fBuscaResposta(T_TRN.T_QST(txQuestao.Text).TpResp, T_TRN.T_QST(txQuestao.Text).CdQst)
                If txValor.Text <> "" Then
                    lcTipoDescr = T_Main.oTRNObj.TRN_fGetTituloResp(T_TRN.T_QST(txQuestao.Text).TpQst, txValor.Text)
                Else
                    lcTipoDescr = ""
                End If
                cmdPlist(4).Visible = True
                If lcTipoDescr = "" Then
                    Call cmdPlist_Click(4)
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter in the grid jumps to the value box.
    ''' </summary>
    Private Sub grQuest_KeyPress(ByRef KeyAscii As Short) Handles grQuest.KeyPress
        If KeyAscii = 13 Then
            txValor.SetFocus()
        End If
    End Sub
    ''' <summary>
    ''' Receives pick list results by Indice; Status False means nothing was chosen, and that level
    ''' is cleared as in cmdPlist_GotFocus.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        On Error Resume Next
        If Status = True Then
            If Indice = 0 Then
                txCodCurso.Text = PL1.Retorno1
                ' Shares the chosen course code through T_TRN.
                T_TRN.T_evpCodCurso = txCodCurso.Text
                lblCurso.Caption = PL1.Retorno2
                cmdPlist(1).Enabled = True
            ElseIf Indice = 1 Then
                txCdEvento.Text = PL1.Retorno1
                lblEvento.Caption = PL1.Retorno2
                ' Reads the event's linked sheet form: if there is one, it is loaded and the sheet
                ' picker is locked; otherwise the user may pick one.
                With oEve
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCdEvento.Text
                    .OrdemSet = 0
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        txCodFicha.Text = .CodigoFicha
                        If txCodFicha.Text <> "" Then
                            lblFicha.Caption = T_Main.oTRNObj.TRN_fGetNomeFichaAR(txCodFicha.Text)
                            cmdPlist(2).Enabled = False
                            sCarregaQuestoes()
                            sCarregaRespostas()
                        Else
                            cmdPlist(2).Enabled = True
                        End If
                    End If
                End With
            ElseIf Indice = 2 Then
                txCodFicha.Text = PL1.Retorno1
                lblFicha.Caption = PL1.Retorno2
                With oEve
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCdEvento.Text
                    ' Links the picked sheet form to the event before loading its questions.
                    .AssociaFicha(txCodFicha.Text)
                End With
                cmdPlist(2).Enabled = False
                sCarregaQuestoes()
                sCarregaRespostas()
            End If
            If Indice = 3 Then
                txNroFicha.Text = PL1.Retorno1
                sCarregaRespostas()
            End If
            ' A picked answer column is saved at once by enabling and clicking Save, through the
            ' same checks as a manual save.
            If Indice = 4 Then 'BUSCA RESPOSTA PARA A GRID...
                txValor.Text = PL1.Retorno1
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA, CRToolBar80.crEnumTBBotaoStatus.TBBOTST_HABILITADO)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA)
            End If
        Else
            If Indice = 0 Then
                txCodCurso.Text = ""
                lblCurso.Caption = ""
                txCdEvento.Text = ""
                lblEvento.Caption = ""
                cmdPlist(1).Enabled = False
                cmdPlist(2).Enabled = False
            ElseIf Indice = 1 Then
                txCdEvento.Text = ""
                lblEvento.Caption = ""
                txCodFicha.Text = ""
                lblFicha.Caption = ""
                cmdPlist(2).Enabled = False
            ElseIf Indice = 2 Then
                txCodFicha.Text = ""
                lblFicha.Caption = ""
            End If
        End If
        MyBase.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Reports pick list errors and restores the mouse pointer the pick list set up may have left
    ''' as an hourglass.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MyBase.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
    End Sub
    ''' <summary>
    ''' Clearing the event code clears the sheet form and the grid.
    ''' </summary>
    Private Sub txCdEvento_Change() Handles txCdEvento.Change
        If Trim(txCdEvento.Text) = "" Then
            lblEvento.Caption = ""
            txCodFicha.Text = ""
            lblFicha.Caption = ""
            cmdPlist(2).Enabled = False
            sLimpaTela()
        End If
    End Sub
    ''' <summary>
    ''' Entering the event box always clears the grid, so the event must be confirmed again with
    ''' Enter or the picker.
    ''' </summary>
    Private Sub txCdEvento_GotFocus() Handles txCdEvento.GotFocus
        sLimpaTela()
    End Sub
    ''' <summary>
    ''' Enter checks the event by its name lookup; an empty name means it was not found. Otherwise
    ''' the flow matches picker index 1, except that focus moves to the sheet picker when no form is
    ''' linked.
    ''' </summary>
    Private Sub txCdEvento_KeyPress(ByRef KeyAscii As Short) Handles txCdEvento.KeyPress
        If KeyAscii = 13 Then
            lblEvento.Caption = T_Main.oTRNObj.TRN_fGetNomeEvento(txCodCurso.Text, txCdEvento.Text)
            If lblEvento.Caption <> "" Then
                cmdPlist(2).Enabled = True
                With oEve
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCdEvento.Text
                    .OrdemSet = 0
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        txCodFicha.Text = .CodigoFicha
                        If txCodFicha.Text <> "" Then
                            lblFicha.Caption = T_Main.oTRNObj.TRN_fGetNomeFichaAR(txCodFicha.Text)
                            cmdPlist(2).Enabled = False
                            sCarregaQuestoes()
                            sCarregaRespostas()
                        Else
                            cmdPlist(2).Enabled = True
                            cmdPlist(2).SetFocus()
                        End If
                    End If
                End With
            Else
                oErr.CR_Msg(45, 16, "Seleção")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clearing the course also clears the event, which starts the txCdEvento_Change clearing.
    ''' </summary>
    Private Sub txCodCurso_Change() Handles txCodCurso.Change
        If Trim(txCodCurso.Text) = "" Then
            lblCurso.Caption = ""
            txCdEvento.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter accepts the course only when its name is found; the code is then shared and focus
    ''' moves to the event.
    ''' </summary>
    Private Sub txCodCurso_KeyPress(ByRef KeyAscii As Short) Handles txCodCurso.KeyPress
        If KeyAscii = 13 Then
            lblCurso.Caption = T_Main.oTRNObj.TRN_fGetNomeCurso(txCodCurso.Text)
            If lblCurso.Caption <> "" Then
                T_TRN.T_evpCodCurso = txCodCurso.Text
                cmdPlist(1).Enabled = True
                txCdEvento.SetFocus()
            Else
                oErr.CR_Msg(45, 16, "Seleção")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter reloads the answers for the typed sheet number; an empty box is refused.
    ''' </summary>
    Private Sub txNroFicha_KeyPress(ByRef KeyAscii As Short) Handles txNroFicha.KeyPress
        If KeyAscii = 13 Then
            If Trim(txNroFicha.Text) = "" Then
                oErr.CR_Msg(168, 16, "Crítica")
                txNroFicha.SetFocus()
                Exit Sub
            End If
            sCarregaRespostas()
        End If
    End Sub
    Private Sub txQuestao_KeyPress(ByRef KeyAscii As Short) Handles txQuestao.KeyPress
        If KeyAscii = 13 Then
            If Trim(txQuestao.Text) = "" Then
                oErr.CR_Msg(152, 16, "Crítica")
                Exit Sub
            End If
            ' The number is checked before it is used as a T_QST index, so text or out-of-range
            ' input never reaches the array.
            If Not IsNumeric(txQuestao.Text) OrElse Val(txQuestao.Text) < 1 OrElse Val(txQuestao.Text) > GridMax Then
                oErr.CR_Msg(488, 16, "Crítica")
                Exit Sub
            End If
            ' Sets RespTexto and the value box the same way a grid click does, but does not load
            ' the stored answer.
            If T_TRN.T_QST(txQuestao.Text).TpResp = 1 Then
                RespTexto = True
                txValor.Width = 8100
                cmdPlist(4).Visible = False
            Else
                RespTexto = False
                txValor.Width = 450
                cmdPlist(4).Visible = True
            End If
            txValor.SetFocus()
        End If
    End Sub
    ''' <summary>
    ''' Any edit to the value enables Save.
    ''' </summary>
    Private Sub txValor_Change() Handles txValor.Change
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA, CRToolBar80.crEnumTBBotaoStatus.TBBOTST_HABILITADO)
    End Sub
    Private Sub txValor_GotFocus() Handles txValor.GotFocus
        ' Selects the whole value so typing replaces it.
        txValor.SelStart = 0
        txValor.SelLength = VB6Methods.Len6(txValor.Text)
    End Sub
    Private Sub txValor_KeyPress(ByRef KeyAscii As Short) Handles txValor.KeyPress
        ' Enter saves by clicking Save, the same path as the toolbar button.
        If KeyAscii = 13 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA, CRToolBar80.crEnumTBBotaoStatus.TBBOTST_HABILITADO)
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SALVA)
        End If
    End Sub
    Private Sub fARFichaIndiv_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter

    End Sub
End Class
