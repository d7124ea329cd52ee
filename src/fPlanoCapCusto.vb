' Lists the skills and knowledge items of the plan identified by T_TRN (plan code, version and
' revision) with their hours and values, grouped by level in a four-column grid. On load it lays
' out the grid, then sAtualizaHabil creates zero-hour, zero-value records for plan items that lack
' one, and only after that does sMostraGrade fill the grid. The oVlrCap record object and the
' T_TRN globals are the shared state throughout. A click stores the chosen row's code in T_TRN. A
' double-click on an open plan opens the edit form modally and rebuilds the grid when that form
' sets T_Retorno. The toolbar prints the grid or closes the form.
Partial Friend Class fPlanoCapCusto
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' One record object serves both sAtualizaHabil and sMostraGrade. Its connection is set once in
    ''' Form_Load, and each method reloads the key fields before querying.
    ''' </summary>
    Private oVlrCap As New oPlnCapValores

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Prints three header lines, then one line per grid row. Group break rows are printed as well,
    ''' because their code cell holds dashes rather than being empty.
    ''' </summary>
    Private Sub sImprime()
        Dim Inx As Short
        Dim sRET As String = ""

        ' Any printing error skips the failing statement, so the cursor is still reset at the end.
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        VisualBasic6_Support.Printer6.PrintLine("Lista de Habil./Conhecimentos no Plano")
        VisualBasic6_Support.Printer6.PrintLine("Plano : " & T_TRN.T_pcpCodPlano & " - " & T_TRN.T_pcpDenomPlano)
        VisualBasic6_Support.Printer6.PrintLine("Versão: " & CStr(T_TRN.T_pcpVersao) & "." & VBLibrary.VB6Methods.Format6(T_TRN.T_pcpRevisao, "0#", 0, 0))
        VisualBasic6_Support.Printer6.PrintLine("")

        ' Starts at 1 to skip the header row. It stops at the first row with an empty code, since
        ' the grid keeps blank rows to fill its height.
        For Inx = 1 To grCusto.Rows - 1
            With grCusto
                .Row = Inx
                .Col = 0
                If .Text = "" Then Exit For

                sRET = .Text

                .Col = 1
                ' Pads the name to 30 characters, so "Curso" gets 25 spaces. Math.Max stops the
                ' count going negative, and longer names are not cut, which shifts the later
                ' columns.
                sRET = sRET & "-" & .Text & VBLibrary.VB6Methods.String6(Math.Max(0, 30 - VBLibrary.VB6Methods.Len6(.Text)), " ")

                .Col = 2
                ' Right-aligns the formatted hours in 13 characters. For example, 1234.5 becomes
                ' "1,234.50" (8 characters) after 5 spaces.
                sRET = sRET & " C.H.=" & VBLibrary.VB6Methods.String6(Math.Max(0, 13 - VBLibrary.VB6Methods.Len6(VBLibrary.VB6Methods.Format6(.Text, "#,##0.00", 0, 0))), " ") & VBLibrary.VB6Methods.Format6(.Text, "#,##0.00", 0, 0)

                .Col = 3
                sRET = sRET & " Vlr=" & VBLibrary.VB6Methods.String6(Math.Max(0, 13 - VBLibrary.VB6Methods.Len6(VBLibrary.VB6Methods.Format6(.Text, "#,##0.00", 0, 0))), " ") & VBLibrary.VB6Methods.Format6(.Text, "#,##0.00", 0, 0)

                VisualBasic6_Support.Printer6.PrintLine(sRET)
            End With
        Next
        VisualBasic6_Support.Printer6.EndDoc()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_Tratamento

        ' The INCLUI, EDITA, EXCLUI and CANCELA keys match a case that has no statements, so they
        ' only reach the cursor reset.
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI", "EDITA", "EXCLUI", "CANCELA"
            Case "IMPRIME"
                Call sImprime()
        End Select
Erro_Botao:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_Tratamento:
        ' The error is shown to the user, then Resume jumps to Erro_Botao so the cursor is
        ' restored.
        Dim mens As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Erro_Botao

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon
        ' Centres the form inside the main MDI window.
        Me.Top = (CR77LibView.FMDI.Height - Me.Height) / 2
        Me.Left = (CR77LibView.FMDI.Width - Me.Width) / 2
        Me.stBar_Control.Width = Me.Width / 15 - 1
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000002")
        Me.stBar_Control.Width = Me.Width / 15 - 1
        Me.stBar.Panels(1).Text = T_TRN.T_pcpCodPlano
        Me.stBar.Panels(2).Text = T_TRN.T_pcpDenomPlano
        With Me.oVlrCap
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        ' Status 1 is the closed state, which also blocks editing in grCusto_DblClick.
        If T_TRN.T_pcpStatus = 1 Then
            Me.lblStatus.Caption = "FECHADO"
        Else
            Me.lblStatus.Caption = "ABERTO"
        End If

        With Me.grCusto
            .Cols = 4
            ' The row count is sized to the grid's height. A height of 2300 gives 10 rows,
            ' including the header; sMostraGrade repeats this sizing.
            .Rows = Me.grCusto.Height / 230
            .Row = 0
            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 650
            .Text = "Cód."
            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = 3500
            .Text = "Denominação"
            .Col = 2
            .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(2) = 650
            .Text = "C.H."
            .Col = 3
            .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(3) = 1215
            .Text = "Valor"
        End With

        ' Missing value records must be created first so that the grid lists every item of the
        ' plan.
        Call sAtualizaHabil()
        Call sMostraGrade()

    End Sub
    ''' <summary>
    ''' Walks the plan's items until Retorno is non-zero and saves a zero-hour, zero-value record
    ''' only where BuscaChave finds none. Existing records are never changed, so repeated runs add
    ''' nothing.
    ''' </summary>
    Private Sub sAtualizaHabil()
        On Error GoTo Erro_Tratamento
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With Me.oVlrCap
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
            .Versao = T_TRN.T_pcpVersao
            .Revisao = T_TRN.T_pcpRevisao

            Call .BuscaHabilPlano()
            Do While .Retorno = 0
                If Not .BuscaChave Then
                    .CargaHoraria = 0
                    .VALOR = 0.0#
                    Call .Salva(1)
                End If
                Call .LeProximo(1)
            Loop
        End With
Erro_Atualizar:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_Tratamento:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização da Tabela")
        Resume Erro_Atualizar
    End Sub
    Private Sub sMostraGrade()
        Dim iRow As Short, sTex As String = ""
        On Error GoTo Erro_Tratamento
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Setting Rows to 1 drops every data row but keeps the header, then the grid is regrown to
        ' its visible size.
        Me.grCusto.Rows = 1
        Me.grCusto.Rows = Me.grCusto.Height / 230
        ' Button 10 is set to state 2 here and only set to state 1 at the end if at least one row
        ' was written.
        Call CRTBAR1.CR_SetBotao(10, 2)

        With Me.oVlrCap
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
            .Versao = T_TRN.T_pcpVersao
            .Revisao = T_TRN.T_pcpRevisao
            .TotalSet = True

            Call .MontaSet()

            iRow = 1

            sTex = ""
            Do While .Retorno = 0
                With Me.grCusto
                    .Row = iRow

                    ' sTex starts empty, so the first record with a non-empty level gets a break
                    ' row. Break rows put dashes in the code cell, which both click handlers use
                    ' to ignore them.
                    If sTex <> Me.oVlrCap.DenomNivel Then

                        'Monta quebra
                        .Col = 0
                        .Text = VBLibrary.VB6Methods.String6(30, "-")
                        .Col = 1
                        .Text = UCase(Me.oVlrCap.DenomNivel)
                        sTex = Me.oVlrCap.DenomNivel
                        .Col = 2
                        .Text = VBLibrary.VB6Methods.String6(30, "-")
                        .Col = 3
                        .Text = VBLibrary.VB6Methods.String6(30, "-")

                        iRow = iRow + 1
                        ' Adds a row when the next index would run past the grid, so with 10 rows
                        ' and iRow = 10, Rows becomes 11.
                        If iRow > .Rows - 1 Then
                            .Rows = iRow + 1
                        End If
                        .Row = iRow
                    End If

                    .Col = 0
                    .Text = Me.oVlrCap.CodHabilConhecimento
                    .Col = 1
                    .Text = Me.oVlrCap.Denominacao
                    .Col = 2
                    .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = CStr(Me.oVlrCap.CargaHoraria)
                    .Col = 3
                    .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = VBLibrary.VB6Methods.Format6(Me.oVlrCap.VALOR, "#,##0.00", 0, 0)
                    iRow = iRow + 1
                    If iRow > .Rows - 1 Then
                        .Rows = iRow + 1
                    End If
                End With
                Call .LeProximo(0)
            Loop
        End With

        ' iRow only passes 1 after at least one row has been written.
        If iRow > 1 Then
            Call CRTBAR1.CR_SetBotao(10, 1)
        End If
Erro_Mostra:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_Tratamento:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume Erro_Mostra
    End Sub
    Private Sub grCusto_Click() Handles grCusto.Click
        With grCusto
            .Col = 0
            ' Blank rows and break rows carry no item code, so they are ignored.
            If .Text = "" Or Strings.Left(.Text, 3) = "---" Then
                Exit Sub
            End If

            T_TRN.T_pcpCodHabil = .Text

            ' Extends the selection to the last column so the whole row is highlighted.
            .ColSel = .Cols - 1

        End With
    End Sub
    Private Sub grCusto_DblClick() Handles grCusto.DblClick
        ' Items of a closed plan cannot be edited.
        If T_TRN.T_pcpStatus = 1 Then
            Exit Sub
        End If

        With grCusto
            .Col = 0
            If .Text = "" Or Strings.Left(.Text, 3) = "---" Then
                Exit Sub
            End If

            T_TRN.T_pcpCodHabil = .Text

            .ColSel = .Cols - 1
            T_TRN.T_ModoOperacao = 0
            ' The edit form opens modally, reading T_ModoOperacao and the code stored just above.
            ' Its T_Retorno result decides whether the grid is rebuilt.
            My.Forms.fPlanoCapCustoHCEDita.Show(1, Nothing)
            If T_TRN.T_Retorno Then
                Call sMostraGrade()
            End If

        End With


    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
