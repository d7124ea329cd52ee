' Edits one training course: sMostraTela either clears the screen for a new course (pOper 1) or
' loads the course T_TRN.T_crsCodCurso of company P_EmpCurso through oCrs, plus supplier details
' for external courses. The picklist control PL1 is shared by every lookup, and PL1_Change
' dispatches on its Indice to fill a field or to save a prerequisite or skill before reloading the
' matching tree. Clicking tab 1 or 2 rebuilds the prerequisite or skill tree. Clicking a skill
' node fills lsCodHabil, sNomeFator and sNomeGrupo, which a later double-click needs to open the
' degree picklist. lfLoading is raised while code fills controls so the Change handlers only react
' to user edits.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VBRUN
Partial Friend Class f77CursoEditaDP
    Inherits VB6Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Builds the business objects the whole form shares before the controls exist, and starts the
    ''' skill selection strings empty so nothing reads a stale skill before a tree node is clicked.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        oCrs = New o76TrnCursos()
        oPreReq = New oCursoPreReq()
        oCrsHab = New oCursoHabilidad()
        lsCodHabil = ""
        sNomeFator = ""
        sNomeGrupo = ""
        oTrnCrg = New o76TreinDoCargo()
        oCargo = New o76CadCargos()
        oHabil = New o76HabilPorCargo()
        lsCodCargo = ""
        oCursoExterno = New o77TRNCursoExterno()
        oCursoExtPortFolio = New o77TRNPortfolio()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the component list
        ' throws.
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {Me.cmdPlist_011, Me.cmdPlist_010, Me.cmdPlist_013, Me.cmdPlist_009, Me.cmdPlist_008, Me.cmdPlist_007, Me.cmdPlist_006, Me.cmdPlist_005, Me.cmdPlist_003, Me.cmdPlist_000, Me.cmdPlist_001, Me.cmdPlist_002})
        optEstrutura = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {Me.optEstrutura_000, Me.optEstrutura_001})
        opTpTreiCap = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {Me.opTpTreiCap_004, Me.opTpTreiCap_003, Me.opTpTreiCap_002, Me.opTpTreiCap_001, Me.opTpTreiCap_000})
        opModTreiCap = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {Me.opModTreiCap_002, Me.opModTreiCap_000, Me.opModTreiCap_001})
        optTipo = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {Me.optTipo_001, Me.optTipo_000})
        optCond = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {Me.optCond_001, Me.optCond_000})
        Me.ObjectIsInitializing = False
    End Sub
#End Region

    ''' <summary>
    ''' pOper 1 clears everything for inclusion, and any other value loads the stored course. Any
    ''' error jumps to L1, shows a critical message and resumes at L0, so lfLoading is cleared and
    ''' the cursor restored on both paths.
    ''' </summary>
    Private Sub sMostraTela(pOper As Short)
        On Error GoTo L1

        MousePointer = MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1
                'Inclusão

                lfModoEdicao = 1

                txCdCurso.Text = ""
                txDenom.Text = ""
                txCateg.Text = ""
                txArea.Text = ""
                txQH.Text = ""
                txNroVagas.Text = ""
                txDescricao.Text = ""
                txObservacao.Text = ""
                txFornecedor.Text = ""

                lblFornecedor.Caption = ""
                lblCateg.Caption = ""
                lblArea.Caption = ""

                txFormaTreinamento.Text = ""
                txMetodoTreinamento.Text = ""
                txTipoTreinamento.Text = ""

                lblFormaTreinamento.Caption = ""
                lblMetodoTecnica.Caption = ""
                lblTipoTreinamento.Caption = ""

                txCriterioAprov.Text = ""
                lblCriterioAprov.Caption = ""
                txPublicoAlvo.Text = ""
                lblPublicoAlvo.Caption = ""

                chkExigido.Value = 0
                chkDesabilitado.Value = 0

                ' A ListIndex of -1 leaves the training combo with no item selected.
                cbTreinamento.ListIndex = -1

                optTipo(0).Enabled = True
                optTipo(1).Enabled = True
                ' A new course starts as optTipo(0), the same option the load path picks when
                ' Interno is 0.
                optTipo(0).Value = True

                cmdPlist(1).Enabled = True
                cmdPlist(2).Enabled = True

                ' The course code can be typed only while including; the load path locks it.
                txCdCurso.Enabled = True

                txcodTreiCap.Text = ""
                lblCodTreiCap.Caption = ""
                ' Clearing all three options leaves no mode chosen, which is also what the load
                ' path shows for a modTreiCap outside 1 to 3.
                opModTreiCap(0).Value = False
                opModTreiCap(1).Value = False
                opModTreiCap(2).Value = False

                opTpTreiCap(0).Value = False
                opTpTreiCap(1).Value = False
                opTpTreiCap(2).Value = False
                opTpTreiCap(3).Value = False
                opTpTreiCap(4).Value = False

                ' The default structure follows the global CursoPorDisciplina option. It mirrors
                ' the load path, where optEstrutura(0) goes with the disciplines button and
                ' optEstrutura(1) goes with the programme button.
                If T_TRN.T_Opcoes.CursoPorDisciplina Then
                    optEstrutura(0).Value = True
                Else
                    optEstrutura(1).Value = True
                End If
                ' Both buttons stay off while including; the load path turns on exactly one of
                ' them, chosen by TipoEstrutura.
                cmdDisciplinas.Enabled = False
                cmdPrograma.Enabled = False

                txCdCurso.SetFocus()

                MousePointer = MousePointerConstants.vbDefault
            Case Else
                'Trazendo os dados ja cadastrados

                lfLoading = True

                ' With TotalSet False, MontaSet reads the single course named by the key set just
                ' before it. A Retorno of 0 means it was found; any other value leaves the screen
                ' and lfModoEdicao as they were.
                With oCrs
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_TRN.T_crsCodCurso
                    .TotalSet = False
                    .MontaSet(0, "")

                    If .Retorno = 0 Then
                        txCdCurso.Text = .CodCurso
                        ' Writes the loaded code and title back to the T_TRN globals so the rest
                        ' of the module sees the course on screen.
                        T_TRN.T_crsCodCurso = txCdCurso.Text
                        txDenom.Text = .TituloCurso
                        T_TRN.T_crsDenominacao = txDenom.Text

                        ' TipoEstrutura 1 takes the hours stored on the course. Any other value
                        ' sums them with BuscaCargaHoraria for this company and code. Both are
                        ' shown with the pattern "#,##0.00", so 1234.5 becomes 1,234.50 with the
                        ' locale's separators.
                        If .TipoEstrutura = 1 Then
                            optEstrutura(1).Value = True
                            txQH.Text = VB6Methods.Format6(.CargaHoraria, "#,##0.00", 0, 0)
                            cmdDisciplinas.Enabled = False
                            cmdPrograma.Enabled = True
                        Else
                            optEstrutura(0).Value = True
                            txQH.Text = VB6Methods.Format6(.BuscaCargaHoraria(P_EmpCurso, txCdCurso.Text), "#,##0.00", 0, 0)
                            cmdDisciplinas.Enabled = True
                            cmdPrograma.Enabled = False
                        End If

                        ' A nonzero Interno marks the course as external. Its supplier is read
                        ' from TRN_CURSO_EXTERNO only when f77ExisteColunaTabela reports that
                        ' table.
                        If .Interno = 0 Then
                            optTipo(0).Value = True
                        Else
                            optTipo(1).Value = True

                            If f77ExisteColunaTabela("TRN_CURSO_EXTERNO", "*") Then
                                oCursoExterno.CodEmpresa = .CodEmpresa
                                oCursoExterno.CodCurso = .CodCurso
                                oCursoExterno.TotalSet = False
                                oCursoExterno.MontaSet()

                                If oCursoExterno.Retorno = 0 Then
                                    ' If(x, "") turns a Nothing supplier code or name into an
                                    ' empty string.
                                    txFornecedor.Text = If(oCursoExterno.CodPrestador, "")
                                    lblFornecedor.Caption = If(f77BuscaTRNFornecedorExternoDenom(oCursoExterno.CodPrestador), "")
                                    ' For an external course, this replaces the hours set by the
                                    ' structure branch with CargaHoraria, assigned without the
                                    ' Format6 pattern.
                                    txQH.Text = .CargaHoraria
                                End If

                                ' Keeps a title on screen if the external lookup left the
                                ' denomination blank.
                                If Trim(txDenom.Text) = "" Then
                                    txDenom.Text = .TituloCurso
                                End If
                            End If
                        End If

                        chkExigido.Value = .Exigido
                        chkDesabilitado.Value = .Habilitado
                        ' The stored Treinamento is one-based: 1 selects the first combo item
                        ' (index 0), and 0 gives -1, meaning no selection.
                        cbTreinamento.ListIndex = .Treinamento - 1
                        txCateg.Text = .Categoria
                        ' Each description label comes from CR_fGetDescrCarac, given a
                        ' characteristic key and the code now in the text box.
                        lblCateg.Caption = oModObj.CR_fGetDescrCarac("NIVELCUR", txCateg.Text)
                        txArea.Text = .Area
                        lblArea.Caption = oModObj.CR_fGetDescrCarac("AREA", txArea.Text)
                        ' The description is stored in twelve pieces (Descricao, then Descricao1
                        ' to Descricao11), rebuilt here in that order; AppendText adds each batch
                        ' to the end.
                        txDescricao.Text = CStr(.Descricao) & CStr(.Descricao1) & CStr(.Descricao2) & CStr(.Descricao3) & CStr(.Descricao4) & CStr(.Descricao5)
                        txDescricao.AppendText(CStr(.Descricao6) & CStr(.Descricao7) & CStr(.Descricao8) & CStr(.Descricao9) & CStr(.Descricao10))
                        txDescricao.AppendText(CStr(.Descricao11))
                        txNroVagas.Text = .NumeroVagas
                        ' The observation is rebuilt the same way from its four stored pieces.
                        txObservacao.Text = CStr(.Observacao1) & CStr(.Observacao2) & CStr(.Observacao3) & CStr(.Observacao4)
                        txFormaTreinamento.Text = .FormaTreinamento
                        txMetodoTreinamento.Text = .MetodoTecnica
                        txTipoTreinamento.Text = .TipoTreinamento
                        lblFormaTreinamento.Caption = oModObj.CR_fGetDescrCarac("FORMATRN", txFormaTreinamento.Text)
                        lblMetodoTecnica.Caption = oModObj.CR_fGetDescrCarac("METODTEC", txMetodoTreinamento.Text)
                        lblTipoTreinamento.Caption = oModObj.CR_fGetDescrCarac("TIPOTRN", txTipoTreinamento.Text)
                        ' Unlike Treinamento, PeriodicidadeVencimento is used directly as the
                        ' combo index, with no shift.
                        cbPeriodicidadeVencimento.ListIndex = .PeriodicidadeVencimento

                        ' Criterion and target-audience fields are filled only when the
                        ' crsCriterioAprov column exists in TRN_CURSO.
                        If f77ExisteColunaTabela("TRN_CURSO", "crsCriterioAprov") Then
                            txCriterioAprov.Text = If(.CriterioAprov, "")
                            lblCriterioAprov.Caption = oModObj.CR_fGetDescrCarac("CRITAPRV", txCriterioAprov.Text)
                            txPublicoAlvo.Text = If(.PublicoAlvo, "")
                            lblPublicoAlvo.Caption = oModObj.CR_fGetDescrCarac("PUBLALVO", txPublicoAlvo.Text)
                        End If

                        txcodTreiCap.Text = .codTreiCap
                        lblCodTreiCap.Caption = oModObj.CR_fGetDescrCarac("TRCAEXSI", txcodTreiCap.Text)
                        ' modTreiCap 1, 2 and 3 select options 0, 1 and 2 (for example, 2 selects
                        ' opModTreiCap(1)); any other value clears all three.
                        If .modTreiCap = 1 Then
                            opModTreiCap(0).Value = True
                        ElseIf .modTreiCap = 2 Then
                            opModTreiCap(1).Value = True
                        ElseIf .modTreiCap = 3 Then
                            opModTreiCap(2).Value = True
                        Else
                            opModTreiCap(0).Value = False
                            opModTreiCap(1).Value = False
                            opModTreiCap(2).Value = False
                        End If

                        ' tpTreiCap 1 to 5 map to options 0 to 4 in the same shifted way, and any
                        ' other value clears all five.
                        If .tpTreiCap = 1 Then
                            opTpTreiCap(0).Value = True
                        ElseIf .tpTreiCap = 2 Then
                            opTpTreiCap(1).Value = True
                        ElseIf .tpTreiCap = 3 Then
                            opTpTreiCap(2).Value = True
                        ElseIf .tpTreiCap = 4 Then
                            opTpTreiCap(3).Value = True
                        ElseIf .tpTreiCap = 5 Then
                            opTpTreiCap(4).Value = True
                        Else
                            opTpTreiCap(0).Value = False
                            opTpTreiCap(1).Value = False
                            opTpTreiCap(2).Value = False
                            opTpTreiCap(3).Value = False
                            opTpTreiCap(4).Value = False
                        End If

                        optTipo(0).Enabled = True
                        optTipo(1).Enabled = True
                        ' An existing course keeps its key, so the code field is locked.
                        txCdCurso.Enabled = False

                        ' The prerequisite and skill tabs are enabled only after a course was
                        ' found, since both trees are keyed by txCdCurso.
                        SSTab1.TabEnabled(1) = True
                        SSTab1.TabEnabled(2) = True

                        lfModoEdicao = 0
                    End If

                End With

' Both a normal load and the error handler end here, so lfLoading can never stay raised after this
' method.
L0:
                lfLoading = False

                MousePointer = MousePointerConstants.vbDefault
        End Select
        Exit Sub
L1:
        ' Shows the error as critical, then resumes at L0 to restore state.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, CRErro80.crSeveridade.crseCritical, "Exibição da Tela", 0)

        Resume L0

    End Sub

    ''' <summary>
    ''' The name of the supplier pCodPrestador of P_EmpPrest, or "" when there is none.
    ''' </summary>
    Private Function f77BuscaTRNFornecedorExternoDenom(ByVal pCodPrestador As String) As String
        ' Looks the supplier up under company P_EmpPrest, not the course company P_EmpCurso. Each
        ' call reads a single record with its own object and returns RazaoSocial only when Retorno
        ' is 0.
        Dim oFornecedor As New o77TRNFornecedor
        f77BuscaTRNFornecedorExternoDenom = ""
        With oFornecedor
            .BD = HSIS.BDConexao
            .CodEmpresa = P_EmpPrest
            .CodPrestador = pCodPrestador
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then f77BuscaTRNFornecedorExternoDenom = .RazaoSocial
        End With
    End Function

    ''' <summary>
    ''' Indice is the value set on PL1 before Ativa, for example 4 from the skill tree double-click.
    ''' A Status of False applies nothing and only restores the cursor.
    ''' </summary>
    Private Sub PL1_Change(Indice As Short, Status As Boolean) Handles PL1.Change

        Dim liRetorno As Short

        If Status = False Then
            MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0
                ' Case 0 adds a prerequisite. When Requerido is set, the picked course also
                ' becomes the required course in lblCursoR. Otherwise it is stored as an
                ' alternative to the course already in lblCursoR.
                txPRCodCurso.Text = CStr(PL1.Retorno1)
                If Requerido = True Then
                    lblCursoR.Caption = txPRCodCurso.Text
                End If
                MousePointer = MousePointerConstants.vbHourglass
                With oPreReq
                    ' JaExiteCurso returning 1 shows message 489 and saves nothing, and -1 also
                    ' skips the save; any other result continues.
                    liRetorno = .JaExiteCurso(txPRCodCurso.Text)
                    If liRetorno = 1 Then
                        liRetorno = oErr.CR_Msg(489, CRErro80.crSeveridade.crseCritical, "Salva")
                    ElseIf liRetorno <> -1 Then

                        .CodEmpresa = P_EmpCurso
                        .CodCurso = txCdCurso.Text
                        ' Ordem is "0" for a required course and "1" for an alternative.
                        .Ordem = CStr(If(Requerido, 0, 1))
                        .CodCursoRequerido = lblCursoR.Caption
                        .CodCursoAlternativo = txPRCodCurso.Text

                        liRetorno = CShort(.BuscaChave())

                        ' Salva(1) is the mode also used when adding a skill in case 3, while the
                        ' degree update in case 4 uses Salva(2).
                        .Salva(1)

                        ' A Retorno above 2 is shown as an error with that code. A Retorno of 0
                        ' reloads the prerequisite tree and resets lfModoEdPR. 1 and 2 do nothing
                        ' further.
                        If .Retorno > 2 Then

                            liRetorno = oErr.CR_Msg(.Retorno, CRErro80.crSeveridade.crseCritical, "Salva")

                        ElseIf .Retorno = 0 Then

                            Call sCarregaPreReq()
                            lfModoEdPR = 0

                        End If
                    End If
                End With
            Case 1
                txCateg.Text = CStr(PL1.Retorno1)
                lblCateg.Caption = CStr(PL1.Retorno2)
            Case 2
                txArea.Text = CStr(PL1.Retorno1)
                lblArea.Caption = CStr(PL1.Retorno2)
            ' A newly added skill is saved with degree 0. For groups other than Local, that makes
            ' sCarregaHabilids raise IdGrauZero until a degree is chosen.
            Case 3
                With oCrsHab
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCdCurso.Text
                    .CodHabilidade = CStr(PL1.Retorno1)
                    .NroGrau = 0

                    liRetorno = CShort(.BuscaChave())

                    Call .Salva(1)

                    If .Retorno > 2 Then
                        liRetorno = oErr.CR_Msg(.Retorno, CRErro80.crSeveridade.crseCritical, "Inclusão")
                    ElseIf .Retorno = 0 Then
                        sCarregaHabilids()
                    End If
                End With
            ' Sets the degree of the skill in lsCodHabil, the code captured by TVHabil_NodeClick
            ' before the double-click that opened this picklist.
            Case 4
                With oCrsHab
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCdCurso.Text
                    .CodHabilidade = lsCodHabil
                    .NroGrau = CShort(PL1.Retorno1)

                    liRetorno = CShort(.BuscaChave())

                    Call .Salva(2)

                    If .Retorno > 2 Then
                        liRetorno = oErr.CR_Msg(.Retorno, CRErro80.crSeveridade.crseCritical, "Inclusão")
                    ElseIf .Retorno = 0 Then
                        sCarregaHabilids()
                    End If

                End With
            Case 5
                txFormaTreinamento.Text = CStr(PL1.Retorno1)
                lblFormaTreinamento.Caption = CStr(PL1.Retorno2)
            Case 6
                txMetodoTreinamento.Text = CStr(PL1.Retorno1)
                lblMetodoTecnica.Caption = CStr(PL1.Retorno2)

            Case 7
                txTipoTreinamento.Text = CStr(PL1.Retorno1)
                lblTipoTreinamento.Caption = CStr(PL1.Retorno2)

            Case 8
                ' A portfolio code picked under another supplier is not this supplier's course.
                If CStr(PL1.Retorno1) <> txFornecedor.Text Then oCursoExterno.CodCursoExterno = ""
                txFornecedor.Text = CStr(PL1.Retorno1)
                lblFornecedor.Caption = CStr(PL1.Retorno2)
            ' The portfolio is read for the supplier currently in txFornecedor, so a supplier must
            ' be chosen first through case 8. A found entry replaces the description, observation
            ' and hours.
            Case 9
                txDenom.Text = CStr(PL1.Retorno2)
                ' The save stores the picked code as the course's external code in TRN_CURSO_EXTERNO.
                oCursoExterno.CodCursoExterno = CStr(PL1.Retorno1)
                With oCursoExtPortFolio
                    .CodEmpresa = P_EmpCurso
                    .CodPrestador = txFornecedor.Text
                    .CodCurso = CStr(PL1.Retorno1)
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        txDescricao.Text = If(.Descricao, "")
                        txObservacao.Text = If(.Observacao, "")
                        txQH.Text = If(CStr(.CargaHoraria), "")
                    End If
                End With

            Case 10
                txCriterioAprov.Text = CStr(PL1.Retorno1)
                lblCriterioAprov.Caption = CStr(PL1.Retorno2)
            Case 11
                txPublicoAlvo.Text = CStr(PL1.Retorno1)
                lblPublicoAlvo.Caption = CStr(PL1.Retorno2)
            ' Indices not listed here change no field but still restore the cursor below.
            Case 13
                txcodTreiCap.Text = CStr(PL1.Retorno1)
                lblCodTreiCap.Caption = CStr(PL1.Retorno2)

        End Select
        MousePointer = MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Picklist errors are reported as critical, and the cursor is restored because PL1_Change may
    ''' not run.
    ''' </summary>
    Private Sub PL1_TrapError(Tipo As Short, CodErro As Integer, Descricao As String, OndeOcorreu As String) Handles PL1.TrapError

        Call oErr.CR_TrataErros(CodErro, Descricao, CRErro80.crSeveridade.crseCritical, "Picklist")
        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Each click on tab 1 or 2 rebuilds its tree from the database, so the tree also shows rows
    ''' saved through PL1_Change.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If SSTab1.Tab = 1 Then
            Call CRTBAR1.CR_SetBarra("00022")
            Call sCarregaPreReq()
        ElseIf SSTab1.Tab = 2 Then
            Call CRTBAR1.CR_SetBarra("00022")
            Call sCarregaHabilids()
        End If

    End Sub
    ''' <summary>
    ''' Builds a three-level tree: the root, then one node per skill group keyed "%" plus the group
    ''' code, then one node per skill keyed "%group*skill". A group node is added when the group
    ''' code differs from the previous record's, so the records of one group are expected in a row.
    ''' </summary>
    Private Sub sCarregaHabilids()
        'Carrega Treeview com os tipos de habilidades existentes

        On Error GoTo L0

        Dim nodx As VB6Node
        Dim lsGrupoFator As String
        Dim lsAnt As String
        Dim lsAnt2 As String

        lsGrupoFator = ""
        lsAnt = ""
        lsAnt2 = ""

        MousePointer = MousePointerConstants.vbHourglass

        With TVHabil
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1

            nodx = .Nodes.Add(Nothing, 2, "Root", "Tipos Existentes", 0, 0)
            nodx.Image = 7
            nodx.Expanded = True
        End With

        With oCrsHab
            .CodEmpresa = P_EmpCurso
            .CodCurso = txCdCurso.Text
            .OrdemSet = 0
            .TotalSet = True
            .MontaSet()

            ' lsGrupoFator starts at a placeholder so the first record opens a group node.
            lsGrupoFator = "XXXXXXXXX"
            IdGrauZero = False

            Do While .Retorno = 0


                ' A blank group is shown as "Local". TVHabil_DblClick relies on this: it refuses
                ' degree lookups when the group node text starts with "Local".
                If .CodGrupoFator = "" Then
                    .CodGrupoFator = "Local"
                    .DenominacaoGrupo = "Cadastrada via Módulo de Treinamento"
                End If

                If .CodGrupoFator <> lsGrupoFator Then
                    nodx = TVHabil.Nodes.Add("Root", 4, "%" & .CodGrupoFator, .CodGrupoFator & " - " & .DenominacaoGrupo, 0, 0)
                    ' The "&" prefix in the Tag is how TVHabil_NodeClick tells group nodes from
                    ' skill nodes.
                    nodx.Tag = "&" & .CodGrupoFator
                    nodx.Image = 8
                    nodx.Expanded = True
                    lsGrupoFator = .CodGrupoFator
                End If
                lsAnt = "%" & .CodGrupoFator
                lsAnt2 = lsAnt & "*" & .CodHabilidade
                ' Skills with Origem 0 show no degree. Others get a "(Grau n)" suffix, which
                ' TVHabil_NodeClick cuts off at the "(".
                If .Origem = 0 Then
                    nodx = TVHabil.Nodes.Add(lsAnt, 4, lsAnt2, .CodHabilidade & " - " & .Denominacao, 0, 0)
                Else
                    nodx = TVHabil.Nodes.Add(lsAnt, 4, lsAnt2, .CodHabilidade & " - " & .Denominacao & "   (Grau " & .NroGrau & ")", 0, 0)
                End If
                ' The skill code kept in Tag is what NodeClick copies into lsCodHabil.
                nodx.Tag = .CodHabilidade
                nodx.Image = 17
                nodx.Expanded = True

                ' IdGrauZero ends True if any non-Local skill still has degree 0.
                If .NroGrau = 0 And .CodGrupoFator <> "Local" Then
                    IdGrauZero = True
                End If

                Call .LeProximo()

            Loop
        End With
        ' Nodes(2) is the first node added after the root, so it is selected only when at least
        ' one group exists.
        If TVHabil.Nodes.Count > 1 Then
            TVHabil.SelectedItem = TVHabil.Nodes(2)
        End If
        TVHabil.SetFocus()

        MousePointer = MousePointerConstants.vbDefault

        Exit Sub

L0:
        ' Errors are reported as warnings. crreOtherParam resumes at the next statement; any other
        ' answer restores the cursor and leaves.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), CRErro80.crSeveridade.crseWarning, "Exibição da Habil./Conhecimento")
            Case CRErro80.crRetorno.crreOtherParam
                Resume Next
        End Select

        MousePointer = MousePointerConstants.vbDefault

    End Sub


    ''' <summary>
    ''' Opens the degree picklist with Indice 4, and PL1_Change case 4 saves the picked degree.
    ''' cmdExcHab is enabled only after a skill node was clicked, so lsCodHabil and sNomeGrupo are
    ''' set by then.
    ''' </summary>
    Private Sub TVHabil_DblClick() Handles TVHabil.DblClick
        Dim vTitulo As String

        'Acrescentado condição para que não cadastre grau em fator "local"

        If cmdExcHab.Enabled = True Then
            If Microsoft.VisualBasic.Left(sNomeGrupo, 5) <> "Local" Then
                PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
                PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
                PL1.Indice = 4
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crEnum_PickToBDDir
                vTitulo = "Graus do Fator  " & sNomeFator
                PL1.Titulo = vTitulo
                PL1.Campo1 = "OrdemGrau"
                PL1.Campo2 = "DescricaoGrau"
                PL1.TituloCol1 = "Nro. Grau"
                PL1.TituloCol2 = "Descrição"
                ' Single quotes in the code are doubled inside the SQL literal, so A'1 becomes
                ' 'A''1'.
                PL1.Sql = "CAD_FATOR_GRAU WHERE CodFator = '" & Replace(lsCodHabil, "'", "''") & "'"
                PL1.SqlOrdCod = "OrdemGrau ASC"
                Call PL1.Ativa()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Root and group nodes (Tag starting with "&amp;") disable cmdExcHab and leave the names
    ''' empty. Only skill nodes fill sNomeGrupo, sNomeFator and lsCodHabil.
    ''' </summary>
    Private Sub TVHabil_NodeClick(Node As VB6Node) Handles TVHabil.NodeClick
        Dim liPos As Short
        sNomeGrupo = ""
        sNomeFator = ""

        If Node.Parent Is Nothing Then
            cmdExcHab.Enabled = False
        Else
            If Microsoft.VisualBasic.Left(CStr(Node.Tag), 1) = "&" Then
                cmdExcHab.Enabled = False
            Else
                sNomeGrupo = Node.Parent.Text
                ' Example: for the text "F01 - Leitura   (Grau 2)", sNomeFator is "F01 - Leitura
                ' ", keeping the spaces before the "(".
                liPos = InStr(Node.Text, "(")
                If liPos = 0 Then
                    sNomeFator = Node.Text
                Else
                    sNomeFator = Mid(Node.Text, 1, liPos - 1)
                End If
                lsCodHabil = CStr(Node.Tag)

                cmdExcHab.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Resets the prerequisite controls first, so clicking the root leaves them all cleared and
    ''' disabled.
    ''' </summary>
    Private Sub TWPreReq_NodeClick(Node As VB6Node) Handles TWPreReq.NodeClick

        txPRCodCurso.Text = ""
        lblCursoR.Caption = ""

        cmdPlist(0).Enabled = False
        optCond(0).Enabled = False
        optCond(1).Enabled = False

        optCond(0).Value = False
        optCond(1).Value = False

        cmdExclui.Enabled = False
        lfModoEdPR = 0

        If Node.Parent Is Nothing Then
            Exit Sub
        End If

        ' lfLoading is raised while these controls are filled; it is the flag the Change handlers
        ' check.
        lfLoading = True
        ' A key starting with "R" marks a required course, whose Tag is its own code. Otherwise
        ' the node is an alternative: its Tag is the alternative and the parent's Tag is the
        ' required course it replaces.
        If VB.Left(Node.Key, 1) = "R" Then
            lblCursoR.Caption = CStr(Node.Tag)
            txPRCodCurso.Text = lblCursoR.Caption
            optCond(0).Value = True
            lblCursoR.Visible = False
        Else
            lblCursoR.Caption = CStr(Node.Parent.Tag)
            txPRCodCurso.Text = CStr(Node.Tag)
            optCond(1).Value = True
            lblCursoR.Visible = True

        End If
        cmdExclui.Enabled = True
        cmdPlist(0).Enabled = False

        ' lfModoEdPR becomes 2 once an existing prerequisite is selected, and returns to 0 on the
        ' reset above or after a save.
        lfModoEdPR = 2

        lfLoading = False


    End Sub
    ''' <summary>
    ''' Like the other Change handlers below, this one sets the toolbar only for user edits, not
    ''' while lfLoading is raised during a load or node click.
    ''' </summary>
    Private Sub txArea_Change() Handles txArea.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txCateg_Change() Handles txCateg.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txcodTreiCap_Change() Handles txcodTreiCap.Change

        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If

    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
            ' Renaming the course also sets T_crsAlterouNome, which no other field's handler does.
            T_TRN.T_crsAlterouNome = True
        End If
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
    Private Sub txFormaTreinamento_Change() Handles txFormaTreinamento.Change

        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If

    End Sub
    Private Sub txMetodoTreinamento_Change() Handles txMetodoTreinamento.Change

        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If

    End Sub
    Private Sub txNroVagas_Change() Handles txNroVagas.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txQH_Change() Handles txQH.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    ''' <summary>
    ''' Enter (13) is discarded, and a period (46) becomes a comma (44), so typing 12.5 shows 12,5.
    ''' </summary>
    Private Sub txQH_KeyPress(ByRef KeyAscii As Short) Handles txQH.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub

    Private Sub txTipoTreinamento_Change() Handles txTipoTreinamento.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
    Private Sub SSTab3_TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSTab3_TabPage2.Click
    End Sub

End Class
