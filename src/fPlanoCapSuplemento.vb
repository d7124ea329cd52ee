' Shows, for one training plan and one chosen supplementation version, each lotação's approved and
' realized budget beside its approved and used supplementary amount, lets the user edit and save
' the supplementary amounts, close the version or open a new one, and print the grid. Form_Load
' builds the three data objects and the grid, the first Form_Activate fills the version list, and
' choosing a version reads its status and unlocks the search. cmdBusca_Click fills the grid and
' the module totals; the txValor overlay edits column 4, and CalcTotal recomputes only the
' supplementary totals from those cached values. cmdAtualiza_Click writes column 4 back row by
' row, and its Enabled state serves as the unsaved-changes flag checked on unload. Every grid loop
' treats the first row with a blank code as the end of the data.
Option Strict Off
Option Explicit On

Friend Class fPlanoCapSuplemento
	Inherits VBLibrary.VB6Form
    '------------------------------------------------------------------------------------------
    Private oSuplem As o76PlanoCapSuplementar
    ''' <summary>
    ''' Used only by fCalcOrcamento.
    ''' </summary>
    Private oPlnDet As o76PlanoCapDetalhe
    ''' <summary>
    ''' Used only by fCalcAcomp.
    ''' </summary>
    Private oHstTrn As o76HistTreinamem

    ''' <summary>
    ''' Set in Form_Load and cleared by the first Form_Activate, so the version list is loaded once,
    ''' after the form is shown.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Header status of the selected version: 0 shows ABERTA and any other value FECHADA;
    ''' sMostraCampo refuses to open the editor when it is 1.
    ''' </summary>
    Private liStatus As Short
    ''' <summary>
    ''' Grid row that txValor is currently editing; the arrow and Enter keys move from it.
    ''' </summary>
    Private liRow As Short
    ''' <summary>
    ''' Always set to 4 by sMostraCampo, the supplementary column that is the only editable one.
    ''' </summary>
    Private liCol As Short
    Private lsCodLotac As String = ""
    ''' <summary>
    ''' Outputs of fCalcAcomp for the lotação last passed to it; cmdBusca_Click reads them right
    ''' after each call.
    ''' </summary>
    Private ldOrcReal As Double
    Private ldSuplReal As Double
    ''' <summary>
    ''' Orçamento saldo from the last search; CalcTotal reuses it unchanged, because editing only
    ''' changes supplementary values.
    ''' </summary>
    Private dSaldoOrc As Double
    Private dSaldoSup As Double
    ''' <summary>
    ''' Running totals summed by cmdBusca_Click over the rows it writes; CalcTotal recomputes only
    ''' dTotSup.
    ''' </summary>
    Private dTotOrc As Double
    Private dTotSup As Double
    Private dTotOrcR As Double
    Private dTotSupR As Double

    '------------------------------------------------------------------------------------------

    Private Sub sLimpaTela(ByVal pModo As Short)

        On Error Resume Next

        ' Setting Rows to 1 drops every data row, then the grid is refilled with blank rows to
        ' fill its height, one per 230 units: a height of 2300 gives 10 rows, the header plus 9
        ' blanks.
        grLotac.Rows = 1
        grLotac.Rows = grLotac.Height / 230

        lblTotalOrc.Caption = ""
        lblTotalSup.Caption = ""
        lblTotOrcReal.Caption = ""
        lblTotSupReal.Caption = ""

        lblSaldoOrc.Caption = ""
        lblSaldoSup.Caption = ""
        lblSaldoTotal.Caption = ""

        cmdAtualiza.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_Imprime, CRToolBar80.crEnumTBBotaoStatus.crTBSTDisabled)

        If pModo = 0 Then Exit Sub

        lblLotacInicial.Caption = ""
        lblLotacFinal.Caption = ""
        txLotacI.Text = ""
        txLotacF.Text = ""
        frLotacao.Enabled = False
        cmdBusca.Enabled = False
        grLotac.Enabled = False

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_Imprime, CRToolBar80.crEnumTBBotaoStatus.crTBSTDisabled)

    End Sub

    ''' <summary>
    ''' Reads the chosen version's header status, shows it in panel 6 and sets cmdOperacao to close
    ''' an open version or to derive a new one from a closed one.
    ''' </summary>
    Private Sub cbNroVersao_Click() Handles cbNroVersao.Click
        If cbNroVersao.ListCount = 0 Then Exit Sub

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Mode 1 also clears the range, so results from another version never stay on screen.
        sLimpaTela(1)

        With oSuplem
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .Versao = T_pcpVersao
            .Revisao = T_pcpRevisao
            .VersaoSuplementacao = CShort(cbNroVersao.Text)
            liStatus = .GetHeaderStatus()

            cmdOperacao.Visible = True
            cmdOperacao.Enabled = True

            If liStatus = 0 Then
                stBar.Panels.Item(6).Text = "ABERTA"
                cmdOperacao.Caption = "Fechar"
            Else
                stBar.Panels.Item(6).Text = "FECHADA"
                cmdOperacao.Caption = "Nova Versão"
                ' A closed version offers "Nova Versão" only when it is the first entry in the
                ' list; for any other entry the button is hidden.
                If CShort(cbNroVersao.List(0)) <> CShort(cbNroVersao.Text) Then cmdOperacao.Visible = False
            End If
        End With

        ' The search is unlocked only after a version is chosen, because cmdBusca_Click reads the
        ' version from cbNroVersao.Text.
        frLotacao.Enabled = True
        cmdBusca.Enabled = True
        grLotac.Enabled = True

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cbNroVersao_GotFocus() Handles cbNroVersao.GotFocus

    End Sub

    ''' <summary>
    ''' Saves column 4 of every data row: for each row it sets the full key, including the lotação
    ''' and supplementation version, then calls BuscaChave and Salva(-1) on oSuplem.
    ''' </summary>
    Private Sub cmdAtualiza_Click() Handles cmdAtualiza.Click

        Dim mCod As String = ""
        Dim mValor As Double

        ' An error on one row skips only the failing statement, so the loop carries on and the
        ' button is still disabled at the end.
        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With grLotac
            For i As Short = 1 To .Rows - 1
                .Row = i
                .Col = 0
                ' The first blank code marks the end of the data rows, and the loop stops
                ' there.
                If .Text = "" Then Exit For
                mCod = .Text
                .Col = 4
                mValor = CDbl(.Text)

                With oSuplem

                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodPlanoCapacitacao = T_pcpCodPlano
                    .Versao = T_pcpVersao
                    .Revisao = T_pcpRevisao
                    .CodLotacao = mCod
                    .VersaoSuplementacao = CShort(cbNroVersao.Text)

                    .ValorSuplementar = mValor

                    .BuscaChave()

                    .Salva(-1)

                End With
                ' Lets the form repaint between row saves.
                VBLibrary.VB6Methods.DoEvents6()

            Next i

            ' One audit entry covers the whole batch and records the supplementation version and
            ' the plan as code/version.revision.
            CR77Lib.oAudit.CR_Registra("Plano Capcit./Atualiz. Suplementação(" & cbNroVersao.Text & ")" & "/" &
                                       "Plano:" & T_pcpCodPlano & "/" & T_pcpVersao & "." & T_pcpRevisao)
        End With

LeaveFunction:
        ' Clearing this flag tells Form_QueryUnload that nothing is left unsaved.
        cmdAtualiza.Enabled = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the chosen version and lotação range, one row per record returned by
    ''' oSuplem, and then derives totals and saldos.
    ''' </summary>
    Private Sub cmdBusca_Click() Handles cmdBusca.Click

        Dim mValor As Double
        Dim lflotac As Short

        ' Passed to MontaSet: 1 searches the range in the two boxes, 0 (both boxes empty) searches
        ' the whole company.
        lflotac = 1

        ' A final lotação without an initial one is rejected. An initial one alone is copied into
        ' the final box, so the search covers that single lotação.
        If txLotacI.Text = "" And txLotacF.Text <> "" Then
            CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
            cmdPLst(0).SetFocus()
            Exit Sub

        ElseIf txLotacI.Text <> "" And txLotacF.Text = "" Then
            txLotacF.Text = txLotacI.Text
        End If

        If txLotacI.Text = "" And txLotacF.Text = "" Then lflotac = 0

        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' The grid is emptied and hidden while it is filled, then shown again after the loop.
        grLotac.Rows = 1
        grLotac.Rows = grLotac.Height / 230
        grLotac.Visible = False

        ' All totals restart at zero so that repeated searches do not pile up.
        dTotOrc = 0
        dTotSup = 0
        dSaldoOrc = 0
        dSaldoSup = 0
        dTotOrcR = 0
        dTotSupR = 0

        With oSuplem

            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .Versao = T_pcpVersao
            .Revisao = T_pcpRevisao
            .VersaoSuplementacao = CShort(cbNroVersao.Text)
            .CodLotacao = txLotacI.Text
            .CodLotacaoFinal = txLotacF.Text

            ' MontaSet opens the record set and leaves the first record loaded; Retorno stays 0
            ' while a record is current, and LeProximo advances to the next.
            .TotalSet = True
            .MontaSet(lflotac)

            Dim lngRow As Short = 1

            Do While .Retorno = 0

                grLotac.Row = lngRow

                grLotac.Col = 0
                grLotac.CellAlignment = 2
                grLotac.Text = .CodLotacao

                grLotac.Col = 1
                grLotac.Text = .DenomLotacao

                grLotac.Col = 2
                ' The approved orçamento comes from the plan detail, not from oSuplem.
                mValor = fCalcOrcamento(.CodLotacao)
                dTotOrc = dTotOrc + mValor
                grLotac.Text = VBLibrary.VB6Methods.Format6(mValor, "#,##0.00", 0, 0)

                ' Fills ldOrcReal and ldSuplReal for this lotação; columns 3 and 5 below consume
                ' them.
                Call fCalcAcomp(.CodLotacao)
                grLotac.Col = 3
                dTotOrcR = dTotOrcR + ldOrcReal
                grLotac.Text = VBLibrary.VB6Methods.Format6(ldOrcReal, "#,##0.00", 0, 0)

                grLotac.Col = 4
                mValor = .ValorSuplementar
                dTotSup = dTotSup + mValor
                grLotac.Text = VBLibrary.VB6Methods.Format6(mValor, "#,##0.00", 0, 0)

                grLotac.Col = 5
                dTotSupR = dTotSupR + ldSuplReal
                grLotac.Text = VBLibrary.VB6Methods.Format6(ldSuplReal, "#,##0.00", 0, 0)

                lngRow += 1
                ' Adds a row whenever the next write index passes the last row: with 10 rows,
                ' writing row 9 makes lngRow 10, and Rows becomes 11, so a blank row always
                ' follows the data.
                If lngRow > grLotac.Rows - 1 Then grLotac.Rows = lngRow + 1

                .LeProximo()

            Loop

            grLotac.Visible = True

            lblTotalSup.Caption = VBLibrary.VB6Methods.Format6(dTotSup, "#,##0.00", 0, 0)
            lblTotalOrc.Caption = VBLibrary.VB6Methods.Format6(dTotOrc, "#,##0.00", 0, 0)
            lblTotOrcReal.Caption = VBLibrary.VB6Methods.Format6(dTotOrcR, "#,##0.00", 0, 0)
            lblTotSupReal.Caption = VBLibrary.VB6Methods.Format6(dTotSupR, "#,##0.00", 0, 0)

            ' Each saldo is approved minus used; with 1.000,00 approved and 1.250,00 used it is
            ' -250, shown in red as (250,00) by the negative section of the format.
            dSaldoOrc = dTotOrc - dTotOrcR
            If dSaldoOrc < 0 Then
                lblSaldoOrc.ForeColor = VBLibrary.VB6Support.FromOleColor6(255)
            Else
                lblSaldoOrc.ForeColor = System.Drawing.Color.Blue
            End If
            lblSaldoOrc.Caption = VBLibrary.VB6Methods.Format6(dSaldoOrc, "#,##0.00;(#,##0.00)", 0, 0)

            dSaldoSup = dTotSup - dTotSupR
            If dSaldoSup < 0 Then
                lblSaldoSup.ForeColor = VBLibrary.VB6Support.FromOleColor6(255)
            Else
                lblSaldoSup.ForeColor = System.Drawing.Color.Blue
            End If
            lblSaldoSup.Caption = VBLibrary.VB6Methods.Format6(dSaldoSup, "#,##0.00;(#,##0.00)", 0, 0)

            ' The total saldo adds both saldos, so a surplus in one can cover a shortfall in the
            ' other.
            mValor = dSaldoOrc + dSaldoSup
            If mValor < 0 Then
                lblSaldoTotal.ForeColor = VBLibrary.VB6Support.FromOleColor6(255)
            Else
                lblSaldoTotal.ForeColor = System.Drawing.Color.Blue
            End If
            lblSaldoTotal.Caption = VBLibrary.VB6Methods.Format6(mValor, "#,##0.00;(#,##0.00)", 0, 0)

        End With

        ' Printing becomes available only once a search has filled the grid.
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_Imprime, CRToolBar80.crEnumTBBotaoStatus.crTBSTEnabled)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Empties the results as soon as the button takes focus, before the new search runs.
    ''' </summary>
    Private Sub cmdBusca_GotFocus() Handles cmdBusca.GotFocus

        grLotac.Rows = 1
        grLotac.Rows = grLotac.Height / 230

    End Sub

    ''' <summary>
    ''' Prints a landscape report: plan data taken from the status-bar panels, the lotação
    ''' selection, column titles, two lines per grid row through Imprime, then the totals and the
    ''' saldo lines.
    ''' </summary>
    Private Sub sImprime()

        Dim LinStk As New System.Collections.Generic.Stack(Of Integer)
        Dim lngLinha As Integer
        Dim LinTit As New TD_SuplHCTitulo
        Dim LinVlr As New TD_suplHCValores
        Dim sBuff As Object = Nothing

        On Error GoTo ErrorHandler

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' ScaleMode 4 measures in characters and Orientation 2 is landscape.
        VisualBasic6_Support.Printer6.ScaleMode = 4
        Dim dblPageWidth As Single = VisualBasic6_Support.Printer6.Width
        ' Width of the dashed separator lines, in characters.
        Dim shrPageWidth As Short = 110
        VisualBasic6_Support.Printer6.Orientation = 2

        VisualBasic6_Support.Printer6.PrintLine(VBLibrary.VB6Methods.String6(shrPageWidth, "-"))
        VisualBasic6_Support.Printer6.PrintLine("Plano: " & stBar.Panels.Item(1).Text & "-" & stBar.Panels.Item(3).Text)
        VisualBasic6_Support.Printer6.PrintLine("Versão/Revisão: " & stBar.Panels.Item(2).Text)
        VisualBasic6_Support.Printer6.PrintLine("Vigência: de " & stBar.Panels.Item(4).Text & " a " & stBar.Panels.Item(5).Text)
        VisualBasic6_Support.Printer6.PrintLine("Versão da Suplementação: " & cbNroVersao.Text)
        VisualBasic6_Support.Printer6.PrintLine("")

        '----------
        ' Selecao
        '----------

        If txLotacI.Text = "" And txLotacF.Text = "" Then
            VisualBasic6_Support.Printer6.PrintLine("Select: Toda a Empresa")
        Else
            ' Pads the code to 17 characters so the dash and the name line up: a 4-character code
            ' gets 13 spaces.
            VisualBasic6_Support.Printer6.PrintLine("Select: " & txLotacI.Text & VBLibrary.VB6Methods.String6(17 - VBLibrary.VB6Methods.Len6(txLotacI.Text), " ") & "-" & lblLotacInicial.Caption)
            VisualBasic6_Support.Printer6.PrintLine("        " & txLotacF.Text & VBLibrary.VB6Methods.String6(17 - VBLibrary.VB6Methods.Len6(txLotacF.Text), " ") & "-" & lblLotacFinal.Caption)
        End If

        VisualBasic6_Support.Printer6.PrintLine(VBLibrary.VB6Methods.String6(shrPageWidth, "-"))

        LinTit.CodLotacao.Value = "Cód. Lotação"
        LinTit.Denominacao = "Denominacao"
        LinVlr.offSet.Value = ""
        LinVlr.OrcAprov.Value = "Orc.  Aprovado"
        LinVlr.OrcGasto.Value = "Orc. Utilizado"
        LinVlr.SupAprov.Value = "Supl. Aprovada"
        LinVlr.SupGasto.Value = "Supl.Utilizada"

        Imprime(LinTit, LinVlr, sBuff)
        VisualBasic6_Support.Printer6.PrintLine(VBLibrary.VB6Methods.String6(shrPageWidth, "-"))
        VisualBasic6_Support.Printer6.PrintLine("")

        ' Stops at the first blank code, as cmdAtualiza_Click does, so the padding rows are not
        ' printed.
        For lngLinha = 1 To grLotac.Rows - 1

            grLotac.Row = lngLinha

            grLotac.Col = 0
            If grLotac.Text = "" Then Exit For
            LinTit.CodLotacao.Value = grLotac.Text

            grLotac.Col = 1
            LinTit.Denominacao = grLotac.Text

            grLotac.Col = 2
            ' Right-aligns each value in 14 characters: "1.234,56" (8 characters) gets 6 leading
            ' spaces.
            LinVlr.OrcAprov.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(grLotac.Text), " ") & grLotac.Text

            grLotac.Col = 3
            LinVlr.OrcGasto.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(grLotac.Text), " ") & grLotac.Text

            grLotac.Col = 4
            LinVlr.SupAprov.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(grLotac.Text), " ") & grLotac.Text

            grLotac.Col = 5
            LinVlr.SupGasto.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(grLotac.Text), " ") & grLotac.Text

            Imprime(LinTit, LinVlr, sBuff)

        Next

        VisualBasic6_Support.Printer6.PrintLine(VBLibrary.VB6Methods.String6(shrPageWidth, "-"))

        ' The totals line leaves the code and denomination blank and reads the totals from the
        ' labels, not from the module fields.
        LinTit.CodLotacao.Value = ""
        LinTit.Denominacao = ""
        LinVlr.offSet.Value = ""
        LinVlr.OrcAprov.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(lblTotalOrc.Caption), " ") & lblTotalOrc.Caption
        LinVlr.OrcGasto.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(lblTotOrcReal.Caption), " ") & lblTotOrcReal.Caption
        LinVlr.SupAprov.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(lblTotalSup.Caption), " ") & lblTotalSup.Caption
        LinVlr.SupGasto.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(lblTotSupReal.Caption), " ") & lblTotSupReal.Caption

        Imprime(LinTit, LinVlr, sBuff)

        LinVlr.OrcAprov.Value = ""
        ' The saldo line puts each saldo under its "utilizado" column and leaves the approved
        ' columns blank.
        LinVlr.OrcGasto.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(lblSaldoOrc.Caption), " ") & lblSaldoOrc.Caption
        LinVlr.SupAprov.Value = ""
        LinVlr.SupGasto.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(lblSaldoSup.Caption), " ") & lblSaldoSup.Caption

        Imprime(LinTit, LinVlr, sBuff)

        LinVlr.OrcAprov.Value = ""
        LinVlr.OrcGasto.Value = ""
        LinVlr.SupAprov.Value = ""
        ' The total saldo goes alone under the last column.
        LinVlr.SupGasto.Value = VBLibrary.VB6Methods.String6(14 - VBLibrary.VB6Methods.Len6(lblSaldoTotal.Caption), " ") & lblSaldoTotal.Caption

        Imprime(LinTit, LinVlr, sBuff)

        '----------------
        ' Descarrega SPl
        '----------------
        VisualBasic6_Support.Printer6.EndDoc()

LeaveFunction:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Reports the error and then resumes at LeaveFunction so the cursor is restored.
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Impressão Hardcopy")
        Resume LeaveFunction
    End Sub

    ''' <summary>
    ''' Each record prints as two lines, the code with its denomination and then the offset with the
    ''' four value fields joined in column order; sBuff is only scratch space.
    ''' </summary>
    Private Sub Imprime(ByRef sLinTit As TD_SuplHCTitulo, ByRef sLinVlr As TD_suplHCValores, ByRef sBuff As String)

        sBuff = sLinTit.CodLotacao.Value & sLinTit.Denominacao
        VisualBasic6_Support.Printer6.PrintLine(sBuff)

        sBuff = sLinVlr.offSet.Value & sLinVlr.OrcAprov.Value & sLinVlr.OrcGasto.Value & sLinVlr.SupAprov.Value & sLinVlr.SupGasto.Value
        VisualBasic6_Support.Printer6.PrintLine(sBuff)

    End Sub

    ''' <summary>
    ''' The button caption selects the action: "Fechar" closes the open version, and "Nova Versão"
    ''' creates the next version from the one selected.
    ''' </summary>
    Private Sub cmdOperacao_Click() Handles cmdOperacao.Click

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        If cmdOperacao.Caption = "Fechar" Then

            With oSuplem
                .CodEmpresa = CR77Lib.P_EmpCurso
                .CodPlanoCapacitacao = T_pcpCodPlano
                .Versao = T_pcpVersao
                .Revisao = T_pcpRevisao
                .VersaoSuplementacao = CShort(cbNroVersao.Text)
                ' Status 1 is written through SalvaHeader(2); the screen is then updated locally
                ' rather than reloaded.
                .Status = 1
                .SalvaHeader(2)
            End With

            stBar.Panels.Item(6).Text = "FECHADA"
            liStatus = 1
            cmdOperacao.Caption = "Nova Versão"
            ' Hides the editor, and liStatus = 1 stops sMostraCampo from reopening it on the
            ' closed version.
            txValor.Visible = False

        ElseIf cmdOperacao.Caption = "Nova Versão" Then
            sLimpaTela(1)
            Dim lVer As Short
            ' Keeps the selected version number before VersaoSuplementacao is replaced, because
            ' InicializaNovaVersao takes it as the source.
            Dim lVerAtu As Short = CShort(cbNroVersao.Text)
            With oSuplem
                .CodEmpresa = CR77Lib.P_EmpCurso
                .CodPlanoCapacitacao = T_pcpCodPlano
                .Versao = T_pcpVersao
                .Revisao = T_pcpRevisao
                lVer = .GetProxVersao
                ' A negative number from GetProxVersao aborts without saving anything.
                If lVer < 0 Then
                    GoTo LeaveFunction
                End If
                .VersaoSuplementacao = lVer
                .Status = 0
                ' The new header is saved open, with mode 1 as sBuscaVersoes uses when it creates
                ' version 1, and the list is reloaded so it includes the new version.
                .SalvaHeader(1)
                .InicializaNovaVersao(lVerAtu)
                sBuscaVersoes()
            End With
        End If

LeaveFunction:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Opens the lotação pick list for the initial (Index 0) or final (any other Index) box;
    ''' PL1_Change receives the choice under the same index.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao

            .Indice = Index
            .Tipo = CRPLst80.crEnumTipoPickList.crPLstSimples
            .Titulo = "Lotação"
            .Campo1 = "lotCodLotacao"
            .Campo2 = "lotDenominacao"
            ' Lists only lotações of P_EmpLotac with lotHabilitado = 0, sortable by code or by
            ' name.
            .Sql = "LOTACAO WHERE lotCodEmpresa='" & CR77Lib.P_EmpLotac & "' AND " & "lotHabilitado=0"

            .SqlOrdCod = "ORDER BY lotCodLotacao ASC"
            .SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            .Ativa()
        End With

    End Sub

    ''' <summary>
    ''' Returns ValorPendente when CalcValoresEstimados(2, ...) succeeds and 0 otherwise; the zero
    ''' set first also stands when an error is skipped.
    ''' </summary>
    Private Function fCalcOrcamento(ByVal pCodLotac As String) As Double

        On Error Resume Next

        fCalcOrcamento = 0

        With oPlnDet
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .VERSAO = T_pcpVersao
            .Revisao = T_pcpRevisao
            If .CalcValoresEstimados(2, pCodLotac) Then
                fCalcOrcamento = .ValorPendente
            Else
                fCalcOrcamento = 0
            End If
        End With

    End Function

    ''' <summary>
    ''' Returns its results through ldOrcReal and ldSuplReal instead of a return value.
    ''' </summary>
    Private Sub fCalcAcomp(ByVal pCodLotacao As String)

        On Error Resume Next

        ' Both are reset first, so a failed lookup gives 0 rather than the previous lotação's
        ' values.
        ldOrcReal = 0
        ldSuplReal = 0

        With oHstTrn
            .CodPlanoEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .VersaoPlano = T_pcpVersao
            .RevisaoPlano = T_pcpRevisao
            If .CalcValoresAcomp(2, pCodLotacao) Then
                ldOrcReal = .ValorRealizado
            End If
            ' The used supplementary value is read whether or not CalcValoresAcomp succeeded.
            ldSuplReal = .CalcVlrSuplementar(pCodLotacao)
        End With

    End Sub

    ''' <summary>
    ''' Mode 0 clears the results but keeps the range being picked.
    ''' </summary>
    Private Sub cmdPLst_GotFocus(ByRef Index As Short)
        sLimpaTela(0)
    End Sub

    Private Sub cmdTelaOK_Click()
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' Key "SAI" closes the form and "IMPRIME" prints; any other key does nothing.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo ErrorHandler

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"
                sImprime()

        End Select

LeaveFunction:
        Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        GoTo LeaveFunction

    End Sub

    ''' <summary>
    ''' Loading the versions here, not in Form_Load, runs it once, after the form is on screen, and
    ''' ends the hourglass started in Form_Load.
    ''' </summary>
    Private Sub Form_Activate() Handles MyBase.Activate

        If lfLoading Then
            sBuscaVersoes()
            lfLoading = False
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Me.Refresh()
        End If

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Icon = CR77LibView.FMDI.Icon

        Top = 1200
        ' Centers the form horizontally inside the MDI parent.
        Left = (CR77LibView.FMDI.Width - Width) / 2

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True

        lblLotacInicial.Caption = ""
        lblLotacFinal.Caption = ""
        stBar_Control.Width = CInt(Width / 15 - 1)

        With stBar
            .Panels.Item(1).Text = T_pcpCodPlano
            ' The revision is shown with two digits: version 3, revision 5 gives "3.05".
            .Panels.Item(2).Text = CStr(T_pcpVersao) & "." & VBLibrary.VB6Methods.Format6(T_pcpRevisao, "0#", 0, 0)
            .Panels.Item(3).Text = T_pcpDenomPlano
            .Panels.Item(4).Text = CStr(T_pcpDtInicio)
            .Panels.Item(5).Text = CStr(T_pcpDtFim)
            .Panels.Item(6).Text = ""
        End With

        ' All three data objects use the same connection and class from HSIS.
        oSuplem = New o76PlanoCapSuplementar()
        With oSuplem
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        oPlnDet = New o76PlanoCapDetalhe()
        With oPlnDet
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        oHstTrn = New o76HistTreinamem()
        With oHstTrn
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        ' Six columns with centered fixed headers; row 0 holds the titles and the rows below start
        ' blank.
        With grLotac
            .Rows = .Height / 230
            .Cols = 6
            .FixedAlignment(0) = 4
            .FixedAlignment(1) = 4
            .FixedAlignment(2) = 4
            .FixedAlignment(3) = 4
            .FixedAlignment(4) = 4
            .FixedAlignment(5) = 4

            .ColWidth(0) = 1615
            .ColWidth(1) = 2500
            .ColWidth(2) = 1350
            .ColWidth(3) = 1350
            .ColWidth(4) = 1350
            .ColWidth(5) = 1350

            .Row = 0

            .Col = 0 : .Text = "Cód. Lotação"
            .Col = 1 : .Text = "Denominação"
            .Col = 2 : .Text = "Orçam. Aprovado"
            .Col = 3 : .Text = "Orçam. Realizado"
            .Col = 4 : .Text = "Supl. Aprovada"
            .Col = 5 : .Text = "Supl. Utilizada"
        End With

    End Sub

    ''' <summary>
    ''' Fills cbNroVersao from GetNroVersoes; if the plan has no version yet, creates version 1 as
    ''' open and lists it as "01" only when that save returns 0.
    ''' </summary>
    Private Sub sBuscaVersoes()

        On Error Resume Next

        cbNroVersao.Clear()

        With oSuplem
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .Versao = T_pcpVersao
            .Revisao = T_pcpRevisao
            .GetNroVersoes(cbNroVersao, False)
            'Se não existir versões, Cria uma com status aberta
            If cbNroVersao.ListCount = 0 Then
                .VersaoSuplementacao = 1
                .Status = 0
                .SalvaHeader(1)
                If .Retorno = 0 Then
                    cbNroVersao.AddItem("01", -1)
                End If
            End If
        End With

        ' Selects the first entry; with an empty list, cbNroVersao_Click returns at once.
        cbNroVersao.ListIndex = 0
    End Sub

    ''' <summary>
    ''' Recomputes the supplementary total and the saldos after an edit, reusing dTotSupR and
    ''' dSaldoOrc from the last search.
    ''' </summary>
    Private Sub CalcTotal()

        On Error Resume Next

        Dim mValor As Double

        dTotSup = 0

        With grLotac
            For i As Short = 1 To .Rows - 1
                .Row = i
                .Col = 4
                ' Prefixing "0" turns a blank cell into "0": "" becomes 0 and "250,00" becomes
                ' "0250,00", which is 250. The loop runs over every row, and blank rows add
                ' nothing.
                mValor = CDbl(0 & .Text)
                dTotSup = dTotSup + mValor
            Next i
        End With

        lblTotalSup.Caption = VBLibrary.VB6Methods.Format6(dTotSup, "#,##0.00", 0, 0)

        dSaldoSup = dTotSup - dTotSupR
        If dSaldoSup < 0 Then
            lblSaldoSup.ForeColor = VBLibrary.VB6Support.FromOleColor6(255)
        Else
            lblSaldoSup.ForeColor = System.Drawing.Color.Blue
        End If
        lblSaldoSup.Caption = VBLibrary.VB6Methods.Format6(dSaldoSup, "#,##0.00;(#,##0.00)", 0, 0)

        mValor = dSaldoOrc + dSaldoSup

        If mValor < 0 Then
            lblSaldoTotal.ForeColor = VBLibrary.VB6Support.FromOleColor6(255)
        Else
            lblSaldoTotal.ForeColor = System.Drawing.Color.Blue
        End If
        lblSaldoTotal.Caption = VBLibrary.VB6Methods.Format6(mValor, "#,##0.00;(#,##0.00)", 0, 0)

    End Sub


    ''' <summary>
    ''' If edits are pending, answer 6 (Yes) cancels this close and saves; the save disables
    ''' cmdAtualiza, so the next close goes through.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If cmdAtualiza.Enabled Then
            If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = 6 Then
                Cancel = True
                cmdAtualiza_Click()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole clicked row and opens the editor on it.
    ''' </summary>
    Private Sub grLotac_Click() Handles grLotac.Click

        txValor.Visible = False

        With grLotac
            .Col = 0
            .ColSel = .Cols - 1

            sMostraCampo(CShort(.Row))

        End With

    End Sub

    ''' <summary>
    ''' Places txValor over column 4 of row pRow. It refuses when the version is closed, on the
    ''' header row, past the last row or on a row with a blank code, and in those cases returns
    ''' focus to the grid.
    ''' </summary>
    Private Sub sMostraCampo(ByVal pRow As Short)

        Dim mTop As Single
        On Error Resume Next

        If liStatus = 1 Then
            GoTo Fim
        End If

        If pRow < 1 Then
            txValor.Visible = False
            GoTo Fim
        End If

        With grLotac
            If pRow > .Rows - 1 Then
                txValor.Visible = False
                GoTo Fim
            End If

            liRow = pRow
            .Row = pRow
            .Col = 0
            If .Text = "" Then
                txValor.Visible = False
                GoTo Fim
            End If

            lsCodLotac = .Text

            liCol = 4
            .Col = liCol
            ' The ±45 offsets place the box inside the cell, relative to the grid's position on
            ' the form.
            mTop = .CellTop + .Top - 45

            txValor.Text = .Text
            txValor.Move(.CellLeft + 45, mTop, Single.MinValue, Single.MinValue)
            txValor.Visible = True
            ' The whole text is selected so that typing replaces the old value.
            txValor.SelStart = 0
            txValor.SelLength = VBLibrary.VB6Methods.Len6(txValor.Text)

            txValor.Refresh()
            txValor.SetFocus()

        End With
        Exit Sub

Fim:
        grLotac.SetFocus()

    End Sub

    ''' <summary>
    ''' Status True copies the chosen code and name into the box for Indice; False clears that box.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status Then 'Se entrar em um dos cmdPlst, estabele o valor.
            If Indice = 0 Then
                txLotacI.Text = CStr(PL1.Retorno1)
                lblLotacInicial.Caption = CStr(PL1.Retorno2)
            Else
                txLotacF.Text = CStr(PL1.Retorno1)
                lblLotacFinal.Caption = CStr(PL1.Retorno2)
            End If
        Else
            'Recupera os valores originais quando não seleciona nada no pick-list
            If Indice = 0 Then
                txLotacI.Text = ""
                lblLotacInicial.Caption = ""
            Else
                txLotacF.Text = ""
                lblLotacFinal.Caption = ""
            End If
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Emptying the box clears the name and the results, keeping the range boxes usable.
    ''' </summary>
    Private Sub txLotacF_Change() Handles txLotacF.Change

        If Trim(txLotacF.Text) = "" Then
            lblLotacFinal.Caption = ""
            sLimpaTela(0)
        End If

    End Sub
    ''' <summary>
    ''' Enter checks the code by looking up its name; an empty name shows message 311, and a valid
    ''' final code starts the search at once.
    ''' </summary>
    Private Sub txLotacF_KeyPress(ByRef KeyAscii As Short) Handles txLotacF.KeyPress
        If KeyAscii = 13 Then
            If Trim(txLotacF.Text) <> "" Then
                lblLotacFinal.Caption = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, txLotacF.Text)
                If lblLotacFinal.Caption = "" Then
                    CR77Lib.oErr.CR_Msg(311, 16, "Crítica")
                Else
                    cmdBusca_Click()
                End If
            End If
        End If
    End Sub

    Private Sub txLotacI_Change() Handles txLotacI.Change

        If Trim(txLotacI.Text) = "" Then
            lblLotacInicial.Caption = ""
            sLimpaTela(0)
        End If

    End Sub
    ''' <summary>
    ''' A valid initial code moves focus to the final box instead of searching.
    ''' </summary>
    Private Sub txLotacI_KeyPress(ByRef KeyAscii As Short) Handles txLotacI.KeyPress
        If KeyAscii = 13 Then
            If Trim(txLotacI.Text) <> "" Then
                lblLotacInicial.Caption = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, txLotacI.Text)
                If lblLotacInicial.Caption = "" Then
                    CR77Lib.oErr.CR_Msg(311, 16, "Crítica")
                Else
                    txLotacF.SetFocus()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The arrows move the editor without saving the typed value; sMostraCampo's bounds checks hide
    ''' it above the first or below the last data row.
    ''' </summary>
    Private Sub txValor_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txValor.KeyDown
        If KeyCode = 40 Then '<arrow down>
            sMostraCampo(CShort(liRow + 1))
            KeyCode = 0
        ElseIf KeyCode = 38 Then '<arrow up>
            sMostraCampo(CShort(liRow - 1))
            KeyCode = 0
        End If
    End Sub

    ''' <summary>
    ''' Enter rejects non-numeric text, writes the formatted value into the cell, marks the screen
    ''' unsaved, recomputes the totals and moves to the next row.
    ''' </summary>
    Private Sub txValor_KeyPress(ByRef KeyAscii As Short) Handles txValor.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
            If Not VBLibrary.VB6Methods.IsNumeric6(txValor.Text) Then
                CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                txValor.SetFocus()
            Else
                cmdAtualiza.Enabled = True

                grLotac.Row = liRow
                grLotac.Col = liCol
                grLotac.Text = VBLibrary.VB6Methods.Format6(txValor.Text, "#,##0.00", 0, 0)

                CalcTotal()
                sMostraCampo(CShort(liRow + 1))

            End If
        ElseIf KeyAscii = 46 Then
            ' A typed "." becomes ",", the decimal separator the grid values are formatted with.
            KeyAscii = 44
        ElseIf KeyAscii = 27 Then
            ' Escape hides the editor and leaves the cell unchanged.
            txValor.Visible = False
            KeyAscii = 0
        ElseIf KeyAscii = 40 Then
            liRow += 1
        End If

    End Sub
    ''' <summary>
    ''' Losing focus hides the editor, so text that was not committed with Enter is dropped.
    ''' </summary>
    Private Sub txValor_LostFocus() Handles txValor.LostFocus
        txValor.Visible = False
    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub

End Class
