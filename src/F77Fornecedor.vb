' Maintains the current company's suppliers in a two-tab form: a list grid on tab 0 and an edit
' panel on tab 1. All reads and writes go through the shared oFornecedor object, whose Retorno is
' checked after each call, with 0 meaning success. A grid click stores the row's code in
' mCodPrestador, and the edit, delete, print and portfolio actions all use that code. Toolbar
' actions set lfModoEdicao before opening tab 1, and Salva receives it to choose between insert
' and update. After a successful save or delete the form returns to the list and rebuilds the
' grid.
Imports VBLibrary
Imports CRToolBar80
Imports CRPLst80

Friend Class f77Fornecedor
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Set in Form_Load and cleared in Form_Activate, so the first activation does not rebuild the
    ''' grid that Form_Load has just filled.
    ''' </summary>
    Private lfPrimVez As Short
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Shared by the grid, the item load, save and delete; Form_Load gives it its connection before
    ''' any of these run.
    ''' </summary>
    Dim oFornecedor As New o77TRNFornecedor
    ''' <summary>
    ''' Code in column 0 of the selected grid row; empty means no supplier is selected.
    ''' </summary>
    Dim mCodPrestador As String = ""
    ' 1 while a new supplier is being entered, 0 while the selected one is edited.
    Private lfModoEdicao As Short

    ''' <summary>
    ''' Sets up the PL1 pick list for the button at Index; only index 0 (states from the ESTADO
    ''' table) is configured here. The choice comes back in PL1_Change with the same index, and that
    ''' handler or PL1_TrapError restores the pointer set here.
    ''' </summary>
    Private Sub cmdPL_Click(ByRef Index As System.Int16)
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        PL1.Tipo = 0
        PL1.Indice = Index
        Select Case Index
            Case 0
                PL1.Tipo = crEnumTipoPickList.crEPL_TABELA
                PL1.Titulo = "Estados"
                PL1.Campo1 = "cadCodDetAssunto"
                PL1.Campo2 = "cadDenominacao"
                PL1.Sql = "ESTADO"
                PL1.SqlOrdCod = "ORDER BY cadCodDetAssunto ASC"
                PL1.SqlOrdAlfa = "ORDER BY cadDenominacao ASC"
        End Select
        PL1.Ativa()
    End Sub
    ''' <summary>
    ''' The portfolio button is enabled only after Grid1_Click has stored a non-empty code.
    ''' </summary>
    Private Sub cmdportfolio_Click() Handles cmdPortfolio.Click
        f77FornecedorPortfolio.CodFornecedor = mCodPrestador
        f77FornecedorPortfolio.Show(0)
    End Sub
    Private Sub sLimpaCampos()
        txCodigo.Text = ""
        txCNPJ.Text = ""
        txIE.Text = ""
        txIM.Text = ""
        txNome.Text = ""
        txLogradouro.Text = ""
        txNro.Text = ""
        txCompl.Text = ""
        txBairro.Text = ""
        txMunicipio.Text = ""
        txUF.Text = ""
        txCEP.Text = ""
        txTelefone.Text = ""
        txFAX.Text = ""

        chkDesabilitado.Value = 0
    End Sub
    ''' <summary>
    ''' Wired in the designer. INCLUI and EDITA (also the grid's double click) open the Edição tab on
    ''' a blank or on the selected supplier, SALVA writes it through oFornecedor, EXCLUI deletes the
    ''' selected one, CANCELA goes back to the list and IMPRIME opens the supplier report.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
        ' Any runtime error jumps to L1, which shows it and resumes at L0, so the mouse pointer is
        ' always restored.
        On Error GoTo L1

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Insert mode is entered only when the user holds the insert privilege; the fields
                ' are cleared so nothing from a previous record is carried over.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclusao, 0) Then Exit Sub
                lfModoEdicao = 1
                sLimpaCampos()
                sAbreEdicao()
            Case "EDITA"
                ' Fields are filled from the supplier in mCodPrestador, and the code box is then
                ' locked by sAbreEdicao.
                lfModoEdicao = 0
                sCarregaItem()
                sAbreEdicao()
            Case "SALVA"
                ' Code and name are required; a blank one stops the save and puts focus back in
                ' that box.
                If Trim(txCodigo.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txCodigo.SetFocus()
                    Exit Sub
                End If
                If Trim(txNome.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    txNome.SetFocus()
                    Exit Sub
                End If
                With oFornecedor
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodPrestador = txCodigo.Text
                    .RazaoSocial = txNome.Text
                    .CGCCompleto = txCNPJ.Text
                    .InscrEstadual = txIE.Text
                    .InscrMunicipal = txIM.Text
                    .EndRua = txLogradouro.Text
                    .EndNumero = txNro.Text
                    .EndComplem = txCompl.Text
                    .EndBairro = txBairro.Text
                    .EndCidade = txMunicipio.Text
                    .EndEstado = txUF.Text
                    .EndCEP = txCEP.Text
                    .Telefone = txTelefone.Text
                    .Fax = txFAX.Text
                    .Habilitado = chkDesabilitado.Value
                    ' Salva inserts when it receives 1 and updates when it receives 0; on a
                    ' nonzero Retorno the form stays on the edit tab with the typed values.
                    .Salva(lfModoEdicao)
                    If .Retorno = 0 Then
                        ' For example, inserting code 123 records "Fornecedores/Inclui/Cód.:123".
                        CR77Lib.oAudit.CR_Registra("Fornecedores/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cód.:" & txCodigo.Text)
                        sVoltaLista()
                    End If
                End With
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExclusao, 0) Then Exit Sub
                ' The delete goes ahead only when the confirmation message returns vbYes.
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub
                With oFornecedor
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    ' Deletes the supplier selected in the grid, not whatever is in the edit
                    ' fields.
                    .CodPrestador = mCodPrestador
                    .Exclui()
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Fornecedores/Exclui/Cód.:" & mCodPrestador)
                        sVoltaLista()
                    End If
                End With
            Case "CANCELA"
                sVoltaLista()
            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crImpressao, 0) Then Exit Sub
                f77FornecedorImprime.CodFornecedor = mCodPrestador
                f77FornecedorImprime.Show(0)
        End Select

' Common exit for both the normal path and the error path.
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L0
    End Sub
    ''' <summary>
    ''' Shows the Edição tab; the code can be typed only for a new supplier.
    ''' </summary>
    Private Sub sAbreEdicao()
        ' The code can be typed only in insert mode, so an existing supplier's key cannot change
        ' during an edit.
        txCodigo.Enabled = (lfModoEdicao = 1)
        SSTab1.set_TabEnabled(1, True)
        SSTab1.Tab = 1
        CRTBAR1.CR_SetBarra("2221102")
    End Sub
    ''' <summary>
    ''' Clears the selection and disables the portfolio button, so no action can reach the
    ''' previously selected supplier, then rebuilds the grid to show the changes.
    ''' </summary>
    Private Sub sVoltaLista()
        SSTab1.Tab = 0
        SSTab1.set_TabEnabled(1, False)
        mCodPrestador = ""
        cmdPortfolio.Enabled = False
        CRTBAR1.CR_SetBarra("1222201")
        sMontaGrid()
    End Sub
    Private Sub Form_Activate() Handles MyBase.Activate
        ' lfPrimVez holds True (-1) after Load, so Not gives 0 and the rebuild is skipped once;
        ' after it is set to 0, every later activation refreshes the grid.
        If Not lfPrimVez Then sMontaGrid()
        lfPrimVez = 0
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        lsUsrPrivInd = T_TRN.T_Priv.CadCurso

        SSTab1.set_TabEnabled(1, False)
        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        lfPrimVez = True
        ' Must be set before sMontaGrid below, which reads through oFornecedor.
        oFornecedor.BD = HSIS.BDConexao

        SSTab1.Tab = 0
        sMontaGrid()
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        VBLibrary.VB6Methods.Unload6(Me)
        ' Clears the default instance so the next use of the form creates it fresh.
        My.Forms.f77Fornecedor = Nothing
    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click
        ' Column 0 holds the code; an empty row, such as a spare row below the data, clears the
        ' selection and the toolbar state.
        Grid1.Col = 0
        If Grid1.Text = "" Then
            mCodPrestador = ""
            CRTBAR1.CR_SetBarra("1222201")
            cmdPortfolio.Enabled = False
            Exit Sub
        End If

        mCodPrestador = Grid1.Text
        CRTBAR1.CR_SetBarra("2112101")
        cmdPortfolio.Enabled = True

        ' Extends the highlight across the whole row.
        Grid1.ColSel = Grid1.Cols - 1
    End Sub
    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        Grid1.Col = 0
        cmdPortfolio.Enabled = False

        If Grid1.Text = "" Then
            mCodPrestador = ""
            Exit Sub
        End If
        mCodPrestador = Grid1.Text

        ' Presses the toolbar's open button through CR_ClicaBotao, so the edit runs through the
        ' toolbar path with mCodPrestador already set.
        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBBOTAbrir)
    End Sub
    Private Sub sCarregaItem()
        On Error GoTo L1

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oFornecedor
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPrestador = mCodPrestador
            ' Unlike sMontaGrid, which sets TotalSet True and walks all records, this call works
            ' on the supplier given by CodEmpresa and CodPrestador.
            .TotalSet = False
            .MontaSet()

            ' On a nonzero Retorno the fields keep their previous contents.
            If .Retorno = 0 Then
                If .Retorno = 0 Then
                    txCodigo.Text = .CodPrestador
                    txNome.Text = .RazaoSocial
                    txCNPJ.Text = .CGCCompleto
                    txIE.Text = .InscrEstadual
                    txIM.Text = .InscrMunicipal
                    txLogradouro.Text = .EndRua
                    txNro.Text = .EndNumero
                    txCompl.Text = .EndComplem
                    txBairro.Text = .EndBairro
                    txMunicipio.Text = .EndCidade
                    txUF.Text = .EndEstado
                    txCEP.Text = .EndCEP
                    txTelefone.Text = .Telefone
                    txFAX.Text = .Fax
                    chkDesabilitado.Value = .Habilitado
                End If
            End If
        End With
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaItem")
        Resume L0
    End Sub
    Private Sub sMontaGrid()
        On Error GoTo L1

        Dim iRow As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Grid1.Clear()

        Grid1.Rows = Grid1.Height / 230
        Grid1.Cols = 2

        Grid1.set_ColWidth(0, 950)
        Grid1.set_ColWidth(1, 240)

        Grid1.set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
        Grid1.set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
        Grid1.Row = 0

        Grid1.Col = 0
        Grid1.Text = "Código"

        Grid1.Col = 1
        Grid1.Text = "Descrição"

        ' The grid starts at 20 rows, and the loop below adds rows as needed.
        Grid1.Rows = 20
        Grid1.set_ColWidth(0, 2000)
        Grid1.set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
        Grid1.set_ColWidth(1, 5250)
        Grid1.set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)

        With oFornecedor
            .CodEmpresa = CR77Lib.P_EmpCurso
            .TotalSet = True
            .MontaSet()

            If .Retorno = 0 Then
                iRow = 1

                ' Walks the result set until LeProximo sets a nonzero Retorno. After writing row
                ' k, Rows becomes k+2 whenever k+1 passes the last row. For example, 25 suppliers
                ' leave Rows at 27: one header row, 25 data rows and one empty row.
                Do While .Retorno = 0
                    Grid1.Row = iRow
                    Grid1.Col = 0
                    Grid1.Text = .CodPrestador
                    Grid1.Col = 1
                    Grid1.Text = .RazaoSocial

                    iRow = iRow + 1
                    If iRow > Grid1.Rows - 1 Then Grid1.Rows = iRow + 1

                    .LeProximo()
                Loop
            End If
        End With


L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        iRow = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume L0
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A false Status ends the pick list without a choice, so only the pointer is restored.
        If Not Status Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0
                ' Copies the pick list's first return value into the state box.
                txUF.Text = PL1.Retorno1
        End Select
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Reports pick list errors and restores the pointer that cmdPL_Click set to the hourglass.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
