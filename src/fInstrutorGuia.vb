' Keeps a grid of the company's instructors and acts on the row the user picks. A click on a
' filled row copies its code and name into T_TRN.T_itrCodInstrutor and T_TRN.T_itrNome, and edit,
' delete and the in-use checks read the code from there. sMontaGrid runs after every change that
' may alter the list, and it clears that selection. The toolbar uses layout "1222201" whenever no
' instructor is selected and "1112101" while one is.
Option Strict Off
Option Explicit On

Imports CRSegMgr80

''' <summary>
''' Lists the company's instructors in Grid1 and runs add, edit, delete and print from the
''' toolbar. Add and edit open fInstrutorEdita, which reads T_TRN.T_itrModoAbre (0 for a new
''' record) and T_TRN.T_itrCodInstrutor.
''' </summary>
Friend Class fInstrutorGuia
    Inherits VBLibrary.VB6Form

    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Private lsUsrPrivInd As String = ""
    Private oInstr As oInstrutor = New oInstrutor

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            ' Add goes through the same privilege check as edit, not a separate one.
            Case "INCLUI"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.ACESSO_ALTERACAO, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                T_TRN.T_itrModoAbre = 0

                ' The editor is modal, so the grid is rebuilt only after it closes.
                Call fInstrutorEdita.Show(1, Nothing)

                Refresh()
                sMontaGrid()

            Case "EDITA"

                Call sEdita()

            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.ACESSO_EXCLUSAO, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' An instructor still linked to a subject or to an event is kept.
                If fInstrutorEmUso("TRN_DISC_INSTRUTOR", "tid", "Disciplinas") Then GoTo Fim_TrataErro
                ' Both checks run before the confirmation, so the user is not asked about an
                ' instructor that cannot be removed.
                If fInstrutorEmUso("TRN_EVENTO_INSTRUTOR", "iev", "Instrutores do Evento") Then GoTo Fim_TrataErro

                If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then GoTo Fim_TrataErro

                With oInstr
                    .CodEmpresa = P_EmpCurso
                    ' The code comes from the last grid click or edit, not from the grid's current
                    ' cell.
                    .CodInstrutor = T_TRN.T_itrCodInstrutor
                    .Exclui()
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Instrutores/Exclui/Cód.:" & T_TRN.T_itrCodInstrutor)
                        sMontaGrid()
                    End If
                End With

            Case "CANCELA"

                ' This only resets the toolbar. A selected code stays in T_TRN.T_itrCodInstrutor
                ' until the next click or rebuild.
                CRTBAR1.CR_SetBarra("1222201")

            Case "IMPRIME"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.ACESSO_IMPRESSAO, 0) Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With Report1
                    .LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                    ' The report is limited to the company's instructors. The NomEmpr formula
                    ' doubles single quotes so that a company name with an apostrophe stays inside
                    ' the formula's string.
                    .SelectionFormula = "{TRN_INSTRUTOR.itrCodEmpresa} = '" & P_EmpCurso & "'"
                    .SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    .ReportFileName = CR_f76MontaNomeExterno("rtinst", False, 0)

                    If Not .Action(1) Then
                        Call oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
                    End If
                End With

        End Select

' Every branch that sets the hourglass, including the in-use and confirmation exits, ends here to
' restore the pointer. SAI leaves before reaching this point.
Fim_TrataErro:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim_TrataErro

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)

        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("1222201")

        Me.lsUsrPrivInd = T_TRN.T_Priv.CadInstrut
        Me.Top = 45
        Me.Left = 45

        oInstr.BD = HSIS.BDConexao

        ' The grid gets one row per 230 units of height, so empty filler rows fill it. For
        ' example, a height of 2300 gives 10 rows: the header and 9 blank rows.
        Me.Grid1.Rows = Me.Grid1.Height / 230
        Me.Grid1.Cols = 3
        Me.Grid1.ColWidth(0) = 1200
        Me.Grid1.ColWidth(1) = 5000
        Me.Grid1.ColWidth(2) = 1000
        Me.Grid1.FixedAlignment(0) = 2
        Me.Grid1.FixedAlignment(1) = 2
        Me.Grid1.FixedAlignment(2) = 2
        Me.Grid1.Row = 0
        Me.Grid1.Col = 0
        Me.Grid1.Text = "Código"
        Me.Grid1.Col = 1
        Me.Grid1.Text = "Nome do Instrutor"
        Me.Grid1.Col = 2
        Me.Grid1.Text = "Origem"

        sMontaGrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        Report1 = Nothing

    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click

        ' Switching to column 0 makes Text read the code cell of the clicked row.
        Me.Grid1.Col = 0

        ' An empty code cell is a filler row below the data.
        If Me.Grid1.Text = "" Then
            T_TRN.T_itrCodInstrutor = ""
            Me.CRTBAR1.CR_SetBarra("1222201")
            Exit Sub
        End If

        ' The selected instructor is the one edit and delete act on.
        T_TRN.T_itrCodInstrutor = Me.Grid1.Text
        ' The name is read from column 1, then the grid goes back to column 0. That way ColSel
        ' spans from the code cell to the last column and highlights the whole row.
        Me.Grid1.Col = 1
        T_TRN.T_itrNome = Me.Grid1.Text
        Me.Grid1.Col = 0
        Me.Grid1.ColSel = Me.Grid1.Cols - 1

        Me.CRTBAR1.CR_SetBarra("1112101")

    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick

        Call sEdita()

    End Sub

    ''' <summary>
    ''' Opens the instructor of the current row in fInstrutorEdita and reloads the grid after it
    ''' closes.
    ''' </summary>
    Private Sub sEdita()

        Me.Grid1.Col = 0

        If Me.Grid1.Text = "" Then
            Me.CRTBAR1.CR_SetBarra("1222201")
            Exit Sub
        ElseIf Not CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, crEnumPrivilegios.ACESSO_ALTERACAO, 0) Then
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Mode 1 tells fInstrutorEdita to open the existing instructor rather than a new one.
        T_TRN.T_itrCodInstrutor = Me.Grid1.Text
        T_TRN.T_itrModoAbre = 1

        Call fInstrutorEdita.Show(1, Nothing)

        Refresh()
        sMontaGrid()

        ' This method has no handler of its own, so it restores the pointer itself.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' True, after telling the user, when pTabela still holds a row of the selected instructor.
    ''' pPrefixo is the prefix of the table's CodEmpresa and CodInstrutor columns.
    ''' </summary>
    Private Function fInstrutorEmUso(ByVal pTabela As String, ByVal pPrefixo As String, ByVal pOnde As String) As Boolean

        Dim cmdSql As ADODB.Command
        Dim rs As ADODB.Recordset

        cmdSql = New ADODB.Command
        cmdSql.ActiveConnection = HSIS.BDConexao
        ' The table and column prefix come from the two fixed calls in EXCLUI. The company and
        ' instructor codes are sent as ? parameters.
        cmdSql.CommandText = "SELECT " & pPrefixo & "CodInstrutor FROM " & pTabela & _
                             " WHERE " & pPrefixo & "CodEmpresa = ? AND " & pPrefixo & "CodInstrutor = ?"
        ' The size is the length plus one, so an empty code is still sent with a nonzero size.
        cmdSql.Parameters.Append(cmdSql.CreateParameter("CodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(P_EmpCurso) + 1, P_EmpCurso))
        cmdSql.Parameters.Append(cmdSql.CreateParameter("CodInstrutor", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(T_TRN.T_itrCodInstrutor) + 1, T_TRN.T_itrCodInstrutor))
        rs = cmdSql.Execute()

        ' The check needs only one row: any row for the company and instructor counts as in use.
        fInstrutorEmUso = Not rs.EOF
        If fInstrutorEmUso Then
            VBLibrary.VB6Methods.MsgBox6("Exclusão não permitida: o instrutor está cadastrado em " & pOnde & ".", MsgBoxStyle.Critical, "Exclusão")
        End If

    End Function

    Private Sub sMontaGrid()

        On Error GoTo TrataErro

        Dim iLimite As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With Me.Grid1
            ' Dropping to one row clears the data rows but keeps the header.
            .Rows = 1
            .Rows = .Height / 230
        End With

        With oInstr
            .CodEmpresa = P_EmpCurso
            .TotalSet = True
            .MontaSet()

            ' Data starts at row 1 because row 0 holds the headers.
            iLimite = 1

            Do While .Retorno = 0
                ' A row is added before writing past the last one.
                If iLimite > Me.Grid1.Rows - 1 Then
                    ' With the default 10 rows (indexes 0 to 9), the tenth instructor arrives at
                    ' iLimite 10 and the grid grows to 11 rows. Shorter lists leave the blank
                    ' filler rows that Grid1_Click treats as no selection.
                    Me.Grid1.Rows = iLimite + 1
                End If

                Me.Grid1.Row = iLimite
                Me.Grid1.Col = 0
                Me.Grid1.Text = .CodInstrutor
                Me.Grid1.Col = 1
                Me.Grid1.Text = .Nome
                Me.Grid1.Col = 2
                ' An Origem of 0 shows as internal; any other value shows as external.
                Me.Grid1.Text = If(.Origem = 0, "Interno", "Externo")

                iLimite = iLimite + 1

                .LeProximo()
            Loop
        End With

        ' The rebuilt grid has no selected row.
        T_TRN.T_itrCodInstrutor = ""
        Me.CRTBAR1.CR_SetBarra("1222201")

Fim_TrataErro:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        iLimite = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Resume Fim_TrataErro

    End Sub

End Class
