' Form that prints a report of resources for the current company. The toolbar's print key runs
' sImprime, which reads the option buttons and the start-date box, builds a selection formula,
' sets two report formulas, picks one of two report files and runs the report through Report1. The
' option-button handler enables the date box and clears it when the date option is off, and
' focusing the box applies the input mask. Report1 is created again on load and released on
' unload.
Partial Friend Class f76RecursosImprime
    Inherits VBLibrary.VB6Form
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opRecMov = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRecMov_002, opRecMov_001, opRecMov_000})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()
        On Error GoTo Trata_Erro
        Dim data_pesquisa As Object = Nothing
        Dim FRM As String = ""

        If opRecMov(2).Value Then
            If Not VBLibrary.VB6Methods.IsDate6(txeDataInicio.Text) Then
                oErr.CR_Msg(22, 64, "Crítica")
                txeDataInicio.SetFocus()
                ' Leaves before the hourglass is set, so there is no cursor to restore.
                Exit Sub
            End If
            data_pesquisa = txeDataInicio.Text
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        CR_s77SetRPreviewDim(Report1, "Cadastro de Recursos")

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' Single quotes are doubled so the code stays one quoted literal, e.g. A'B becomes 'A''B'.
        FRM = "{TRN_RECURSO.recCodEmpresa} = '" & Replace(P_EmpCurso, "'", "''") & "'"
        If opRecMov(2).Value Then
            ' Splits the date into Date(year,month,day); CDate reads the typed text by the current
            ' culture.
            FRM = FRM & " AND {TRN_MOVIM_RECURSO.tmrDataMovimento} >= Date(" & Year(CDate(data_pesquisa)) & "," & Month(CDate(data_pesquisa)) & "," & Day(CDate(data_pesquisa)) & ")"
        End If
        ' Load disables this option when no current resource code exists.
        If optOpc(1).Value Then
            FRM = FRM & " AND {TRN_RECURSO.recCodRecurso} = '" & Replace(T_TRN.T_recCodRecurso, "'", "''") & "'"
        End If
        Report1.SelectionFormula = FRM

        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'" & vbNullString, 0)
        Report1.SetFormula("CustomID= '" & Replace(HSIS.CustomID, "'", "''") & "'", 1)

        ' Only opRecMov(0) uses rtrecr; both other options use rtrcmv.
        If opRecMov(0).Value Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("rtrecr", False, 0)
        Else
            Report1.ReportFileName = CR_f76MontaNomeExterno("rtrcmv", False, 0)
        End If

        ' A False result shows the component's own error code and message.
        If Not Report1.Action(1) Then Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)

' Both the normal and the error path end here, so the cursor is always reset.
ProcEnd:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)

        Resume ProcEnd
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case button.Key
            Case "SAI" : VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME" : sImprime()
        End Select

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)

        Call CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        If HSIS.CustomID = "CST0068" Then Me.Caption = "Recursos Utilizados"

        If T_TRN.T_recCodRecurso = "" Then optOpc(1).Enabled = False

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        CR_s77SetRPreviewDim(Report1, "Cadastro de Recursos")

    End Sub

    ''' <summary>
    ''' The hourglass is not reset, since the form is closing.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Report1 = Nothing
    End Sub

    Private Sub opRecMov_Click(ByRef Index As Short)
        If opRecMov(2).Value = False Then
            ' Clearing the mask first lets the empty text be set; the focus handler applies the
            ' mask again.
            txeDataInicio.Mask = ""
            txeDataInicio.Text = ""
            txeDataInicio.Enabled = False
        Else
            txeDataInicio.Enabled = True
        End If
    End Sub

    Private Sub txeDataInicio_GotFocus() Handles txeDataInicio.GotFocus
        txeDataInicio.Mask = "##/##/####"
    End Sub
End Class
