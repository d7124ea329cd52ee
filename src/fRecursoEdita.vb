' Edits or creates one resource record, exchanging it with the rest of the program through shared
' T_ variables. On load, T_ModoOperacao 0 fills the fields from the T_rec values and locks the
' code field; any other value starts a blank entry. The toolbar's save validates the fields and
' unloads, while exit and cancel set the cancel flag before unloading. Form_Unload then either
' sets T_Retorno to False or copies the fields back into the T_rec values. Closing the window
' other than from code also counts as a cancel.
Imports VBLibrary.VB6Methods

Partial Friend Class fRecursoEdita

    ''' <summary>
    ''' When True (stored as -1 in this Short), Form_Unload returns no data.
    ''' </summary>
    Private lfCancela As Short 'Flag Cancela

    ''' <summary>
    ''' Index 0 is optTipo_001 and means type "C"; index 1 is optTipo_000 and means "R".
    ''' </summary>
    Public optTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    '== clique no botao da barra de ferramentas
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Const NomeDestaRotina = "Tool_ButtonClick()"
        On Error GoTo Trata_Erro
        Select Case button.Key
            ' These keys are accepted but do nothing on this form.
            Case "INCLUI", "EDITA", "EXCLUI"

            Case "SAI"
                '
                lfCancela = True
                Unload6(Me)
                '
            Case "SALVA"
                '== vercamp
                If Len6(txCdRec.Text) = 0 Then
                    ' An empty code blocks saving and puts focus back on the field, so the form
                    ' stays open.
                    oErr.CR_Msg((403), 16, "Crítica")
                    txCdRec.SetFocus()
                    Exit Sub
                End If
                If Len6(txDescRec.Text) = 0 Then
                    oErr.CR_Msg((404), 16, "Crítica")
                    txDescRec.SetFocus()
                    Exit Sub
                End If
                ' Non-numeric quantity or value becomes 0 so that CDbl in Form_Unload cannot fail;
                ' for example, "abc" becomes "0".
                If Not IsNumeric6(txQtd.Text) Then
                    txQtd.Text = CStr(0)
                End If
                If Not IsNumeric6(txVlrUnit.Text) Then
                    txVlrUnit.Text = CStr(0)
                End If
                ' The cancel flag is left unset, so Form_Unload writes the fields back and sets
                ' T_Retorno to True.
                Unload6(Me)
            Case "CANCELA"
                lfCancela = True
                Unload6(Me)
                '
        End Select
        Me.MousePointer = CType(0, VBLibrary.VBRUN.MousePointerConstants)
        Exit Sub
        '
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        ' After the error is shown, execution continues with the statement after the one that
        ' failed.
        Resume Next
    End Sub

    '=================================================================================
    '== Carga do form
    '=================================================================================
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        '
        Me.Icon = FMDI.Icon
        '
        Me.Top = (VisualBasic6_Support.Screen6.Height - Me.Height) / 2
        Me.Left = (VisualBasic6_Support.Screen6.Width - Me.Width) / 2
        '
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0001100")

        If HSIS.CustomID = "CST0068" Then
            lblRecurso.Caption = "Movimentação de Recursos Utilizados"
            lblRecursoDesc.Caption = "Registro da movimentação de recursos utilizados."
        End If
        '
        '
        lfCancela = 0
        ' Mode 0 edits an existing record, so its code cannot be changed.
        If T_ModoOperacao = 0 Then
            If HSIS.CustomID = "CST0068" Then
                Me.Caption = "Edita Recurso Utilizado"
            Else
                Me.Caption = "Edita Recurso"
            End If
            txCdRec.Enabled = False
            If T_recTipoRecurso = "C" Then
                ' "C" selects the first option, and any other stored type selects the second.
                optTipo(0).Value = True
            Else
                optTipo(1).Value = True
            End If
            txCdRec.Text = T_recCodRecurso
            txDescRec.Text = T_recDenominacao
            txQtd.Text = Format6(T_recQuantidade, "#,##0.00", 0, 0)
            txVlrUnit.Text = Format6(T_recVlrUnit, "#,##0.00", 0, 0)
        Else
            If HSIS.CustomID = "CST0068" Then
                Me.Caption = "Inclui Recurso Utilizado"
            Else
                Me.Caption = "Inclui Recurso"
            End If
            txCdRec.Enabled = True
            optTipo(0).Value = True
            txCdRec.Text = ""
            txDescRec.Text = ""
            txQtd.Text = Format6(0, "#,##0.00", 0, 0)
            txVlrUnit.Text = Format6(0, "#,##0.00", 0, 0)
        End If


    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' Only an Unload issued from code (UnloadMode 1) keeps the flag unset, so closing by the
        ' window control returns nothing.
        If UnloadMode <> 1 Then
            lfCancela = True
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        If lfCancela Then
            T_Retorno = False
        Else
            T_Retorno = True
            T_recCodRecurso = txCdRec.Text
            T_recDenominacao = txDescRec.Text
            ' This relies on the numeric check in the save branch having run.
            T_recQuantidade = CDbl(txQtd.Text)
            T_recVlrUnit = CDbl(txVlrUnit.Text)
        End If
    End Sub

    ''' <summary>
    ''' The type is written when the option is clicked, not at unload, so the cancel flag does not
    ''' undo it.
    ''' </summary>
    Private Sub optTipo_Click(ByRef Index As Short)
        If optTipo.Item(0).Value Then
            T_recTipoRecurso = "C"
        Else
            T_recTipoRecurso = "R"
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optTipo_001, optTipo_000})
        Me.ObjectIsInitializing = False
    End Sub

End Class
