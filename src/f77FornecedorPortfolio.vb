' Maintains the training portfolio of one supplier: a grid lists the supplier's courses and a
' second tab edits a single course. The caller must set CodFornecedor first, because that code
' scopes every load, save and delete. The toolbar drives the flow. INCLUI or EDITA open the edit
' tab with T_ModoOperacao set to 1 or 2, SALVA passes that mode to the shared o77TRNPortfolio
' object, and a successful save or delete rebuilds the grid. Clicking a grid row stores its course
' code in mCodCurso, which EDITA and EXCLUI then act on.
Option Strict Off
Option Explicit On

Imports VBLibrary

Partial Friend Class f77FornecedorPortfolio

    ''' <summary>
    ''' Used as a boolean; Form_Load sets it so that the first Activate skips a second grid rebuild.
    ''' </summary>
    Dim lfPrimVez As Short 'True no Form_Activate após o Form_Load
    Dim lsUsrPrivInd As String = "" 'Indicador do Privilégio da Pessoa
    ''' <summary>
    ''' One data object is reused for listing, loading, saving and deleting, so each caller sets its
    ''' key fields again before using it.
    ''' </summary>
    Dim oFornecedorPort As New o77TRNPortfolio

    Dim mCodPrestador As String = ""

    ''' <summary>
    ''' Course code of the grid row last clicked; it is empty when a blank row was clicked.
    ''' </summary>
    Private mCodCurso As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    'UPGRADE_WARNING: Property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="FAF04EF1-CD6D-401F-A963-D54307DC1E88"'
    Public WriteOnly Property CodFornecedor() As Object
        Set(ByVal value As Object)
            ' Late-bound conversion from Object to String, allowed under Option Strict Off.
            mCodPrestador = value
        End Set
    End Property


    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        'verifica novamente os privilégios de acesso ao botão


        On Error GoTo L7

        Dim sSql As String = ""
        Dim Errors As Short

        ' Privileges are checked again for each action because the toolbar state alone does not
        ' prove that the user may perform it.
        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivInc, 0) Then Exit Sub

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' Mode 1 marks an insert; SALVA forwards this value to Salva.
                T_ModoOperacao = 1

                'abilita código que está desabilitado na gravação
                txCodigo.Enabled = True


                sLimpaCampos()

                CRTBAR1.CR_SetBarra("2221100")

                'Efetuando a troca de TAB para o TAB de edição dos dados
                SSTab1.Tab = 1

            Case "EDITA"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then Exit Sub

                SSTab1.set_TabEnabled(1, True)


                SSTab1.Tab = 1


                ' Mode 2 marks an update of the record that sCarregaItem loads; the code field is
                ' locked so the key cannot change.
                T_ModoOperacao = 2

                'desabilita edição do código do Curso
                txCodigo.Enabled = False

                CRTBAR1.CR_SetBarra("2221100")

                sCarregaItem()


            Case "SALVA"
                'Salva as alterações do item selecionado ou inclui novo item
                With oFornecedorPort
                    .CodEmpresa = P_EmpPrest
                    .CodPrestador = mCodPrestador
                    .CodCurso = txCodigo.Text
                    .TituloCurso = txNome.Text
                    ' Prefixing "0" keeps the value numeric: an empty field becomes "0", and "12"
                    ' becomes "012".
                    .CargaHoraria = "0" & txCH.Text
                    .Descricao = txDescricao.Text
                    .Observacao = txObservacao.Text
                    .Salva(T_ModoOperacao)

                    ' A Retorno above 2 is reported as an error. A Retorno of 0 means the record
                    ' was saved, so the action is audited and the list is refreshed. Values 1 and
                    ' 2 fall through silently.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        oAudit.CR_Registra("Treinamento Forn. Portfólio/Edita/Cód.:" & mCodPrestador & "-" & txCodigo.Text)
                        sMontaGrid()
                    End If
                End With
                CRTBAR1.CR_ClicaBotao(7)


            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivExc, 0) Then Exit Sub

                sSql = "DELETE FROM TRN_FORNECEDOR_PORTFOLIO"
                ' Each value has its single quotes doubled so that it stays inside its SQL string
                ' literal; for example, A'B becomes A''B.
                sSql = sSql & " WHERE prtCodEmpresa='" + Replace(P_EmpPrest, "'", "''") + "'"
                sSql = sSql + " AND prtCodPrestador='" + Replace(mCodPrestador, "'", "''") + "'"
                sSql = sSql + " AND prtCodCurso='" + Replace(mCodCurso, "'", "''") + "'"

                HSIS.BDConexao.Execute(sSql)


                ' After the direct DELETE, the data object gets the same three key values, and the
                ' result of its own Exclui decides whether the action is audited and the grid is
                ' rebuilt.
                With oFornecedorPort
                    .CodEmpresa = P_EmpPrest
                    .CodPrestador = mCodPrestador
                    .CodCurso = mCodCurso
                    .Exclui()
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Treinamento Forn. Portfólio/Exclui/Cód.:" & mCodPrestador & "-" & mCodCurso)
                        sMontaGrid()
                    End If

                End With

                CRTBAR1.CR_ClicaBotao(7)

            Case "CANCELA"
                ' Returns to the list tab and disables the edit tab, so that tab can only be
                ' reached again through INCLUI or EDITA.
                SSTab1.Tab = 0
                SSTab1.set_TabEnabled(1, False)


                'habilita os botões gerais
                CRTBAR1.CR_SetBarra("1222200")

        End Select
L6:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
        '------------------------------------------------------------------------
L7:
        ' Any runtime error in an action ends up here; Resume L6 then restores the mouse pointer
        ' before leaving.
        Errors = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L6
        Resume
    End Sub


    Private Sub sLimpaCampos()
        'Limpando campos
        txCodigo.Text = ""
        txCH.Text = ""
        txDescricao.Text = ""
        txObservacao.Text = ""
        txNome.Text = ""
    End Sub

    Private Sub Form_Activate() Handles MyBase.Activate
        ' The rebuild is skipped only on the activation right after Form_Load, which has already
        ' built the grid; every later activation refreshes it.
        If Not lfPrimVez Then
            sMontaGrid()
        End If
        lfPrimVez = False
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        lsUsrPrivInd = T_Priv.CadCurso

        SSTab1.set_TabEnabled(1, False)
        Me.Top = 45
        Me.Left = 945

        'exibir titulo
        CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))

        'habilita os botões gerais
        CRTBAR1.CR_SetBarra("1222200")

        lfPrimVez = True

        ' Assigned before sMontaGrid so the data object has a connection for its first query.
        oFornecedorPort.BD = HSIS.BDConexao() 'Força a abertura da Conexão

        SSTab1.Tab = 0

        sMontaGrid()
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        VB6Methods.Unload6(Me)

        ' Clearing the default instance makes the next reference create a new form with fresh
        ' state.
        My.Forms.f77FornecedorPortfolio = Nothing
    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click

        ' Column 0 holds the course code, so reading it identifies the clicked record.
        Grid1.Col = 0

        If Grid1.Text = "" Then
            mCodCurso = ""
            CRTBAR1.CR_SetBarra("1222200")
        Else
            mCodCurso = Grid1.Text
            CRTBAR1.CR_SetBarra("2112100")
            ' Extending the selection to the last column highlights the whole row.
            Grid1.ColSel = Grid1.Cols - 1 'Seleciona a linha
        End If
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        Grid1.Col = 0
        If Grid1.Text = "" Then
            mCodCurso = ""
        Else
            mCodCurso = Grid1.Text
            CRTBAR1.CR_ClicaBotao(4) 'Aciona edição
        End If
    End Sub

    ''' <summary>
    ''' Loads one course, keyed by company, supplier and mCodCurso, into the edit fields. Setting
    ''' TotalSet to False asks MontaSet for a single record instead of the full list.
    ''' </summary>
    Private Sub sCarregaItem()

        '------------------------------------------------------------------------
        On Error GoTo L1
        '------------------------------------------------------------------------
        '
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With oFornecedorPort
            .CodEmpresa = P_EmpCurso
            .CodPrestador = mCodPrestador
            .CodCurso = mCodCurso

            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                With oFornecedorPort
                    If .Retorno = 0 Then
                        'carregando campos
                        txCodigo.Text = .CodCurso
                        txNome.Text = .TituloCurso
                        txCH.Text = CStr(.CargaHoraria)

                        txDescricao.Text = .Descricao
                        txObservacao.Text = .Observacao

                    End If
                End With
            End If
        End With
        '------------------------------------------------------------------------
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        '------------------------------------------------------------------------
        Exit Sub

        '------------------------------------------------------------------------
L1:
        ' The error is reported under the routine name, and execution resumes at L0 so the mouse
        ' pointer is restored.
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaItem")
        Resume L0

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: the header goes in row 0, then one row follows for each
    ''' course of the current supplier.
    ''' </summary>
    Private Sub sMontaGrid()

        '------------------------------------------------------------------------
        Dim Errors As Short

        '------------------------------------------------------------------------
        On Error GoTo L1
        '------------------------------------------------------------------------
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Grid1.Clear()

        Grid1.Rows = CInt(Grid1.Height / 230)
        Grid1.Cols = 2


        Grid1.set_ColWidth(0, 950)
        Grid1.set_ColWidth(1, 240)
        Grid1.set_FixedAlignment(0, 2)
        Grid1.set_FixedAlignment(1, 2)


        'Definindo Cabeçalho
        Grid1.Row = 0
        Grid1.Col = 0
        Grid1.Text = "Código"
        Grid1.Col = 1
        Grid1.Text = "Descrição"

        ' Fixed at 20 rows, which overrides the height-based count above; the loop adds rows as
        ' needed.
        Grid1.Rows = 20

        Grid1.set_ColWidth(0, 2000)
        Grid1.set_ColAlignment(0, 2)
        Grid1.set_ColWidth(1, 5250)
        Grid1.set_ColAlignment(1, 2)

        With oFornecedorPort
            .CodEmpresa = P_EmpCurso
            .CodPrestador = mCodPrestador

            ' Setting TotalSet to True makes MontaSet open the whole supplier list, which the loop
            ' walks with LeProximo until Retorno is nonzero.
            .TotalSet = True

            .MontaSet()
            If .Retorno = 0 Then
                ' Errors serves as the next row index, starting just below the header row.
                Errors = 1
                Do While .Retorno = 0
                    'preenchendo linhas
                    Grid1.Row = Errors
                    'primeira coluna
                    Grid1.Col = 0
                    Grid1.Text = .CodCurso

                    Grid1.Col = 1
                    Grid1.Text = .TituloCurso

                    Errors = Errors + 1

                    ' Grows the grid one row ahead of need. With 20 rows, after the 19th record
                    ' Errors is 20, so Rows becomes 21 and row 20 is ready for the next record.
                    If Errors > (Grid1.Rows - 1) Then
                        Grid1.Rows = Errors + 1
                    End If
                    .LeProximo()
                Loop
            End If
        End With
        '------------------------------------------------------------------------
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        '------------------------------------------------------------------------
        Exit Sub
        '------------------------------------------------------------------------
L1:
        ' A failure while filling keeps the rows written so far and resumes at L0 to reset the
        ' mouse pointer.
        Errors = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        Resume L0
    End Sub
End Class
