' Shows the questions of an efficacy evaluation sheet in a grid, together with the current
' person's answer to each, and lets the user pick a question, edit its answer and save it.
' Form_Load binds the data objects to the login connection. When exactly one enabled sheet exists,
' it fills the grid through sCarregaQuestoes and then sCarregaRespostas; otherwise the sheet is
' chosen from the picklist, and PL1_Change runs the same two steps. sCarregaQuestoes fills the
' shared T_TRN.T_QST array so that grid row n describes question n, and every later step indexes
' that array by the clicked or typed question number. Selecting a question fetches its stored
' answer through fBuscaResposta and shows either the long-text frame or the column frame; the
' toolbar save writes the answer back through oFchInd and refreshes the answer column.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Friend Class f77AvalEficFichaIndiv
	Inherits VB6Form
    ''' <summary>
    ''' Grid row of the last clicked question, set in grQuest_Click.
    ''' </summary>
    Private GridIndex As Short
    ''' <summary>
    ''' Number of questions loaded by sCarregaQuestoes. Valid question numbers run from 1 to this
    ''' value, and both the save and the Enter handler of the question box reject anything outside
    ''' that range.
    ''' </summary>
    Private GridMax As Short
    ''' <summary>
    ''' True when the selected question takes a long text answer. The save checks also read it.
    ''' </summary>
    Private RespTexto As Boolean
    ''' <summary>
    ''' Reads the question list of the chosen sheet, one record per LeProximo call while Retorno
    ''' stays 0.
    ''' </summary>
    Dim oQst As o77AvalEficFichaDetalhe = New o77AvalEficFichaDetalhe
    ''' <summary>
    ''' Answer record for one person, course, event, sheet and question. It is shared by
    ''' fBuscaResposta (read) and the save (write), so each use sets every key field before acting.
    ''' </summary>
    Dim oFchInd As o77AvalEficFichaIndiv = New o77AvalEficFichaIndiv
    ''' <summary>
    ''' Privilege key loaded in Form_Load and checked for insert rights before each save.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Reads the sheet headers in Form_Load to find the enabled sheets.
    ''' </summary>
    Dim oFARHdr As o77AvalEficFichaHeader = New o77AvalEficFichaHeader

    ''' <summary>
    ''' Picklist buttons; index 0 opens the answer picklist and gets focus when a column-type
    ''' question is selected.
    ''' </summary>
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    ''' <summary>
    ''' Looks up the stored answer for question pCdQst using the same key fields, including NroFicha
    ''' 0, as the save, so it reads back what the save wrote. Mode 1 joins the six text pieces; any
    ''' other mode returns the column number as text, e.g. a stored column 3 gives "3". Returns ""
    ''' when MontaSet finds no record (Retorno not 0).
    ''' </summary>
    Private Function fBuscaResposta(ByVal pModoTexto As Short, ByVal pCdQst As Short) As String
        On Error Resume Next 'eliminar erro.....não encontrado

        With oFchInd
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodPessoa = T_TRN.T_aveCodPessoa
            .CodEmpCurso = CR77Lib.P_EmpCurso
            .CodCurso = T_TRN.T_aveCodCurso
            .CodEvento = T_TRN.T_aveCodEvento
            .CodFicha = txCodFicha.Text
            .NroFicha = 0
            .CodQuestao = pCdQst
            .MontaSet()
            If .Retorno = 0 Then
                If pModoTexto = 1 Then
                    ' Pieces are joined in order 1 to 6, matching the split in the save, so a
                    ' 600-character text comes back whole from pieces 1 to 3, with pieces 4 to 6
                    ' empty.
                    fBuscaResposta = .TextoResposta1 & .TextoResposta2 & .TextoResposta3 & .TextoResposta4 & .TextoResposta5 & .TextoResposta6
                Else
                    fBuscaResposta = CStr(.ColunaResposta)
                End If
            Else
                fBuscaResposta = ""
            End If
        End With
    End Function
    ''' <summary>
    ''' Fills grid column 2 with each question's answer. It must run after sCarregaQuestoes, because
    ''' it walks T_QST(1) to T_QST(GridMax) and writes to grid row n for question n.
    ''' </summary>
    Private Sub sCarregaRespostas()
        Dim lacao As Short
        Dim ii As Short
        Dim lsTmp As String = ""

        On Error GoTo Trata_Erro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        For lacao = 1 To GridMax
            With grQuest
                .Row = lacao
                .Col = 2
                .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                ii = T_TRN.T_QST(lacao).CdQst
                If T_TRN.T_QST(lacao).TpResp = 0 Then
                    ' The stored column number goes through Val and then CShort, so a missing
                    ' answer ("") becomes 0, and the title of that column for the question type is
                    ' fetched; e.g. a stored "3" looks up the title of column 3.
                    lsTmp = CR77Lib.oModObj.CR_fGetTituloRespAvalEfic(T_TRN.T_QST(lacao).TpQst, CShort(Val(fBuscaResposta(T_TRN.T_QST(lacao).TpResp, ii))))
                    If lsTmp = "" Then
                        .Text = "N/R"
                    Else
                        .Text = lsTmp
                    End If
                Else
                    ' Text answers are not fetched here; the cell only gets a placeholder, and the
                    ' full text is loaded when the question is selected.
                    .Text = "<texto>"
                End If
            End With
        Next
Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' The error is reported, and Resume Fim restores the mouse pointer.
Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Respostas")

        Resume Fim
    End Sub
    ''' <summary>
    ''' Rebuilds the grid and T_TRN.T_QST from oQst for the sheet code in txCodFicha and recounts
    ''' GridMax from zero.
    ''' </summary>
    Private Sub sCarregaQuestoes()
        'SubTitulo: Carrega Questões
        Dim lacao As Short
        Dim ii As Short

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Setting Rows to 1 and then back drops all old data rows but keeps the header. The count
        ' is the grid height divided by 235, e.g. a height of 2350 gives 10 rows.
        grQuest.Rows = 1
        grQuest.Rows = CInt(grQuest.Height / 235)
        With oQst
            .CodFicha = txCodFicha.Text
            .TotalSet = True
            .OrdemSet = 0
            .MontaSet()
            lacao = 1
            ii = 0
            ' Starts the array fresh. Index 0 is never filled, so entries 1 to GridMax line up
            ' with grid rows 1 to GridMax.
            ReDim T_TRN.T_QST(1)
            GridMax = 0
            Do While .Retorno = 0
                With grQuest
                    ii = ii + 1
                    ' The first record uses slot 1 made by the ReDim above; each later record
                    ' grows the array by one while keeping earlier entries.
                    If ii > 1 Then ReDim Preserve T_TRN.T_QST(ii)
                    .Row = lacao
                    .Col = 0
                    .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = CStr(ii)
                    T_TRN.T_QST(ii).CdQst = oQst.OrdemQuestao
                    T_TRN.T_QST(ii).CdQst = oQst.CodQuestao
                    T_TRN.T_QST(ii).Cols = oQst.TotalColunas
                    T_TRN.T_QST(ii).TpQst = oQst.TipoQuestao
                    T_TRN.T_QST(ii).TpResp = oQst.TipoResposta
                    .Col = 1
                    ' The question text is held in two fields and shown concatenated.
                    .Text = oQst.texto & oQst.texto1
                    GridMax = GridMax + 1
                    lacao = lacao + 1
                    ' Adds a row once the next data row would reach the last one, so a spare row
                    ' remains; e.g. with 10 rows, after row 9 is written lacao becomes 10, exceeds
                    ' 9, and Rows becomes 11.
                    If lacao > .Rows - 1 Then .Rows = lacao + 1
                End With
                .LeProximo()
            Loop
        End With
Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")

        Resume Fim
    End Sub
    ''' <summary>
    ''' Configures picklist PL1 with the current connection and shows it; the choice arrives in
    ''' PL1_Change with the same index. The hourglass stays on until PL1_Change or PL1_TrapError
    ''' restores it.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim lsSQL As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            Case 0
                ' The answer list depends on the question's type, so with no question there is
                ' nothing to list; the pointer is restored here because the picklist is not
                ' opened.
                If txQuestao.Text = "" Then
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If
                PL1.Tipo = CRPLst80.crEnumTipoPickList.PLCodigoDenominacao
                PL1.Titulo = "Resposta"
                PL1.TituloCol1 = "Cód. Resposta"
                PL1.TituloCol2 = "Denominação"
                PL1.Campo1 = "etcNroOrdem"
                PL1.Campo2 = "etcTituloColuna"
                ' Limits the column titles to the type of the question whose number is in
                ' txQuestao; the etcNroOrdem returned becomes the column number that is saved.
                lsSQL = "TRN_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao=" & CStr(T_TRN.T_QST(CInt(txQuestao.Text)).TpQst)
                PL1.Sql = lsSQL
                PL1.SqlOrdCod = "ORDER BY etcNroOrdem ASC"

            Case 1 ' FICHA
                PL1.Tipo = CRPLst80.crEnumTipoPickList.PLCodigoDenominacao
                PL1.Titulo = "Fichas de Entrevista de Eficácia"
                PL1.Campo1 = "efhCodFicha"
                PL1.Campo2 = "efhDenominacao"
                PL1.Sql = "TRN_AVALEFIC_FICHAHDR WHERE  (efhHabilitado = 0 OR efhHabilitado Is Null)"
                PL1.SqlOrdCod = "ORDER BY efhCodFicha ASC"
                PL1.SqlOrdAlfa = "ORDER BY efhDenominacao ASC"
        End Select
        PL1.Ativa()
    End Sub
    ''' <summary>
    ''' "SAI" closes the form. "SALVA" checks privilege and input, writes the answer and refreshes
    ''' the grid. Any error goes to Trata_Erro, which also restores the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim sButton As String

        On Error GoTo Trata_Erro

        sButton = button.Key
        Select Case sButton

            Case "SAI"

                Unload6(Me)
                Exit Sub

            Case "SALVA"

                'SubTitulo: Grava

                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInserir, 0) = False Then Exit Sub
                ' The question number must be present and within 1 to GridMax; Val of non-numeric
                ' text is 0, so such text fails the lower bound.
                If Trim(txQuestao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(152, 16, "Crítica")
                    Exit Sub
                End If
                If Val(txQuestao.Text) < 1 Or Val(txQuestao.Text) > GridMax Then
                    CR77Lib.oErr.CR_Msg(488, 16, "Crítica")
                    Exit Sub
                End If

                ' TpResp 1 means the answer is typed in txValorL; otherwise txValorC holds a
                ' column number.
                If T_TRN.T_QST(txQuestao.Text).TpResp = 1 Then 'texto longo
                    If Trim(txValorL.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(152, 16, "Crítica")
                        txValorL.SetFocus()
                        Exit Sub
                    End If
                    ' RespTexto is True whenever a text question was selected, so for text answers
                    ' the column limit below is skipped.
                    If Not RespTexto Then
                        If Val(txValorL.Text) > T_TRN.T_QST(txQuestao.Text).Cols Then
                            MsgBox6("Valor inválido!", MsgBoxStyle.Critical, "Crítica")
                            txValorL.SetFocus()
                            Exit Sub
                        End If
                    End If
                Else
                    If Trim(txValorC.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(152, 16, "Crítica")
                        txValorC.SetFocus()
                        Exit Sub
                    End If
                    ' A column answer must not exceed the question's column count; e.g. with Cols
                    ' 5, a value of 6 is rejected.
                    If Not RespTexto Then
                        If Val(txValorC.Text) > T_TRN.T_QST(CInt(txQuestao.Text)).Cols Then
                            MsgBox6("Valor inválido!", MsgBoxStyle.Critical, "Crítica")
                            txValorC.SetFocus()
                            Exit Sub
                        End If
                    End If
                End If


                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' The key fields match those in fBuscaResposta, so the save addresses the same
                ' record the lookup reads.
                With oFchInd
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodPessoa = T_TRN.T_aveCodPessoa
                    .CodEmpCurso = CR77Lib.P_EmpCurso
                    .CodCurso = T_TRN.T_aveCodCurso
                    .CodEvento = T_TRN.T_aveCodEvento
                    .CodFicha = txCodFicha.Text
                    .NroFicha = 0
                    .CodQuestao = T_TRN.T_QST(CInt(txQuestao.Text)).CdQst
                    If T_TRN.T_QST(CInt(txQuestao.Text)).TpResp = 1 Then
                        .ColunaResposta = 1
                        ' Splits the text into 250-character pieces: 1-250, 251-500, 501-750,
                        ' 751-1000 and 1001-1250, with the sixth taking everything from 1251 on. A
                        ' 600-character text fills pieces 1 to 3.
                        .TextoResposta1 = VB.Left(txValorL.Text, 250)
                        .TextoResposta2 = VB.Mid(txValorL.Text, 251, 250)
                        .TextoResposta3 = VB.Mid(txValorL.Text, 501, 250)
                        .TextoResposta4 = VB.Mid(txValorL.Text, 751, 250)
                        .TextoResposta5 = VB.Mid(txValorL.Text, 1001, 250)
                        .TextoResposta6 = VB.Mid(txValorL.Text, 1251)
                    Else
                        ' The text pieces are cleared so none keeps a value left in the shared
                        ' oFchInd by an earlier lookup or save.
                        .ColunaResposta = CShort(txValorC.Text)
                        .TextoResposta1 = ""
                        .TextoResposta2 = ""
                        .TextoResposta3 = ""
                        .TextoResposta4 = ""
                        .TextoResposta5 = ""
                        .TextoResposta6 = ""
                    End If
                    ' BuscaChave runs after all key fields are set and before Salva.
                    .BuscaChave()
                    .Salva(-1)
                    ' Records an audit entry with the sheet, question code and enrollment number.
                    CR77Lib.oAudit.CR_Registra("Entrevista de Admissão/Edição/Ficha/Questão: " & txCodFicha.Text & "-" & CStr(T_TRN.T_QST(txQuestao.Text).CdQst) & "/Matrícula: " & CStr(T_TRN.T_aveNroMatric))
                End With

                ' Save stays disabled until a question is selected again; the answer column is
                ' then reloaded and the inputs are cleared.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoDesabilita)

                sCarregaRespostas()
                txValorC.Text = ""
                txValorL.Text = ""
                txQuestao.Text = ""
                lblTituloResposta.Caption = ""
                txQuestao.SetFocus()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        End Select
Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim
    End Sub
    ''' <summary>
    ''' Sets up the form, binds the three data objects to the login connection, builds the grid
    ''' header and then picks a sheet automatically when only one is enabled.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Dim li_totFicha As Short
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Call CR77LibView.CR_s76CenterForm(Me)
        lsUsrPrivInd = T_TRN.T_Priv.AvalEficTabInd
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000000")
        lblQuestao.Caption = ""
        lblTituloResposta.Caption = ""
        lblFicha.Caption = ""
        stBar_Control.Width = CInt(Me.Width / 15 - 1)
        stBar.Panels(1).Text = CStr(T_TRN.T_aveNroMatric)
        stBar.Panels(2).Text = T_TRN.T_aveNomePessoa
        With oQst
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oFchInd
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        With oFARHdr
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        ' INICIO Carga do Grid
        With grQuest
            ' Three columns: question number, question text and answer, with row 0 as a fixed
            ' header.
            .Rows = CInt(grQuest.Height / 235)
            .FixedCols = 1
            .FixedRows = 1
            .Cols = 3
            .Row = 0
            .Col = 0
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 450
            .Text = "Q#"
            .Col = 1
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(1) = 8000
            .Text = "Texto da Questão"
            .Col = 2
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(2) = 2900
            .Text = "Resposta"
        End With
        ' FIM Carga do Grid
        frEdicaoTxL.Visible = False
        ' Starts in the column-answer layout at height 7800; the long-text layout uses 9090.
        Me.Height = 7800
        frEdicaoTxC.Visible = True
        ' Counts headers with Habilitado 0; each one overwrites the code and name, so with exactly
        ' one match the fields hold that sheet.
        With oFARHdr
            .TotalSet = True
            .MontaSet()
            li_totFicha = 0
            Do While .Retorno = 0
                If .Habilitado = 0 Then
                    li_totFicha = li_totFicha + 1
                    txCodFicha.Text = .CodFicha
                    lblFicha.Caption = .Denominacao
                End If
                .LeProximo()
            Loop
            ' With more than one sheet, the fields are cleared so the user picks from the
            ' picklist; with exactly one, its questions and answers load; with none, the grid
            ' stays empty.
            If li_totFicha > 1 Then
                txCodFicha.Text = ""
                lblFicha.Caption = ""
            ElseIf li_totFicha = 1 Then
                sCarregaQuestoes()
                sCarregaRespostas()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the grid and inputs, disables both edit frames and disables save.
    ''' </summary>
    Private Sub sLimpaTela()
        grQuest.Rows = 1
        grQuest.Rows = CInt(grQuest.Height / 235)
        txQuestao.Text = ""
        txValorC.Text = ""
        txValorL.Text = ""
        frEdicaoTxL.Enabled = False
        frEdicaoTxC.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoDesabilita)

    End Sub
    ''' <summary>
    ''' Restores the column-answer layout and its height.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        frEdicaoTxL.Visible = False
        Me.Height = 7800
        frEdicaoTxC.Visible = True
    End Sub
    ''' <summary>
    ''' An empty cell means a row past the last question, so the selection is cleared and save is
    ''' disabled. Otherwise the clicked row number becomes the question number, since row n holds
    ''' question n.
    ''' </summary>
    Private Sub grQuest_Click() Handles grQuest.Click
        If grQuest.Text = "" Then
            txQuestao.Text = ""
            txValorC.Text = ""
            txValorL.Text = ""
            lblQuestao.Caption = ""
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoDesabilita)
            Exit Sub
        End If
        GridIndex = grQuest.Row
        grQuest.Col = 0
        txQuestao.Text = CStr(GridIndex)

        grQuest.Col = 1
        lblQuestao.Caption = grQuest.Text
        ' A text question switches to the taller text frame, loads the stored text into txValorL
        ' and sets RespTexto for the save checks.
        If T_TRN.T_QST(txQuestao.Text).TpResp = 1 Then
            RespTexto = True
            frEdicaoTxC.Visible = False
            Me.Height = 9090
            frEdicaoTxL.Visible = True
            txValorL.Text = fBuscaResposta(T_TRN.T_QST(txQuestao.Text).TpResp, T_TRN.T_QST(txQuestao.Text).CdQst)
            frEdicaoTxL.Enabled = True
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoHabilita)
            txValorL.SetFocus()
        Else ' Grid
            RespTexto = False
            frEdicaoTxL.Visible = False
            Me.Height = 7800
            frEdicaoTxC.Visible = True
            ' A column question loads the stored column number into txValorC and copies its title
            ' from grid column 2.
            txValorC.Text = fBuscaResposta(T_TRN.T_QST(txQuestao.Text).TpResp, T_TRN.T_QST(txQuestao.Text).CdQst)
            grQuest.Col = 2
            lblTituloResposta.Caption = grQuest.Text
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoHabilita)
            cmdPlst(0).SetFocus()
            ' With no stored answer, the answer picklist opens at once; choosing from it saves
            ' immediately through PL1_Change.
            If txValorC.Text = "" Then
                cmdPLst_Click(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Status is False when nothing was chosen; only the pointer is restored.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        Select Case Indice
            Case 0
                ' Retorno1 is the column number and Retorno2 its title. Save is then clicked
                ' through the toolbar, so picking an answer saves it without another click.
                txValorC.Text = CStr(PL1.Retorno1)
                lblTituloResposta.Caption = PL1.Retorno2
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoHabilita)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
            Case 1
                ' A new sheet clears the current selection, then reloads questions and then
                ' answers, in that order.
                txCodFicha.Text = CStr(PL1.Retorno1)
                lblFicha.Caption = CStr(PL1.Retorno2)
                txQuestao.Text = ""
                txValorC.Text = ""
                txValorL.Text = ""
                lblQuestao.Caption = ""
                lblTituloResposta.Caption = ""
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoDesabilita)
                sCarregaQuestoes()
                sCarregaRespostas()
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Picklist errors are reported, and the pointer is restored here because PL1_Change does not
    ''' run.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub txQuestao_KeyPress(ByRef KeyAscii As Short) Handles txQuestao.KeyPress
        If KeyAscii = 13 Then
            If Trim(txQuestao.Text) = "" Then
                CR77Lib.oErr.CR_Msg(152, 16, "Crítica")
                Exit Sub
            End If
            ' The question number must be numeric and within 1 to GridMax, as Save also checks.
            If Not IsNumeric(txQuestao.Text) OrElse Val(txQuestao.Text) < 1 OrElse Val(txQuestao.Text) > GridMax Then
                CR77Lib.oErr.CR_Msg(488, 16, "Crítica")
                Exit Sub
            End If
            ' Moves the grid's current row to the typed question to read its text and later its
            ' answer title, mirroring grQuest_Click.
            grQuest.Row = CInt(txQuestao.Text)
            grQuest.Col = 1
            lblQuestao.Caption = grQuest.Text
            If T_TRN.T_QST(CInt(txQuestao.Text)).TpResp = 1 Then
                RespTexto = True
                frEdicaoTxC.Visible = False
                Me.Height = 9090
                frEdicaoTxL.Visible = True
                txValorL.Text = fBuscaResposta(T_TRN.T_QST(CInt(txQuestao.Text)).TpResp, T_TRN.T_QST(CInt(txQuestao.Text)).CdQst)
                frEdicaoTxL.Enabled = True
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoHabilita)
                txValorL.SetFocus()
            Else ' Grid
                RespTexto = False
                frEdicaoTxL.Visible = False
                Me.Height = 7800
                frEdicaoTxC.Visible = True
                txValorC.Text = fBuscaResposta(T_TRN.T_QST(CInt(txQuestao.Text)).TpResp, T_TRN.T_QST(CInt(txQuestao.Text)).CdQst)
                grQuest.Row = CInt(txQuestao.Text)
                grQuest.Col = 2
                lblTituloResposta.Caption = grQuest.Text
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoHabilita)
                cmdPlst(0).SetFocus()
                If txValorC.Text = "" Then
                    cmdPLst_Click(0)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter in the long-text box enables and clicks save, so the text is saved at once.
    ''' </summary>
    Private Sub txValorL_KeyPress(ByRef KeyAscii As Short) Handles txValorL.KeyPress
        If KeyAscii = 13 Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crBotaoHabilita)
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponents creates the controls and then groups the two picklist buttons into
    ''' cmdPlst.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_001, cmdPlst_000})
        MyBase.ObjectIsInitializing = False
    End Sub
End Class
