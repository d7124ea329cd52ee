' Prints the training supplier report for the current company. CodFornecedor must be set before
' the form loads, because Form_Load disables the single-supplier option when no code was given and
' also prepares a fresh report object for preview. The print button logs on, builds the selection
' formula from the chosen option, and runs the report.
Option Strict Off
Option Explicit On
Friend Class f77FornecedorImprime
	Inherits VBLibrary.VB6Form
	'Mdi_Ferramentas_BradaFen
	'nao ha controle de acesso porque esta apenas chama o report de impresso
	
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Empty until CodFornecedor is set; it only filters the report when option 1 is chosen.
    ''' </summary>
    Private mCodPrestador As String = ""

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    Public WriteOnly Property CodFornecedor() As Object
        Set(ByVal NewValue As Object)
            mCodPrestador = NewValue
        End Set
    End Property

    Private Sub cmdImprime_Click() Handles cmdImprime.Click

        On Error GoTo L1

        Dim mFiltro As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        ' Single quotes are doubled so each value stays inside its quoted literal; for example, a
        ' company value of A'B becomes 'A''B'.
        mFiltro = "{TRN_FORNECEDOR.frnCodEmpresa} = '" & Replace(CR77Lib.P_EmpPrest, "'", "''") & "'"

        If optOpc(1).Value = True Then
            mFiltro = mFiltro & " AND {TRN_FORNECEDOR.frnCodPrestador} = '" & Replace(mCodPrestador, "'", "''") & "'"
        End If

        Report1.SelectionFormula = mFiltro

        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)

        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtcfrn", False, 0)
        ' When Action(1) returns False, the manager's own code and message are shown. Runtime
        ' errors go to L1, which also resumes at L0, so the pointer is reset on every exit.
        If Report1.Action(1) = False Then
            Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
L0:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0

    End Sub

	Private Sub cmdTelaOK_Click() Handles cmdTelaOK.Click
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		CR77LibView.CR_s76CenterForm(Me)
		optOpc(0).Value = True
		If mCodPrestador = "" Then
            optOpc(1).Enabled = False
        End If
        ' Replaces the report object created with the field before its preview title is set.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Fornecedores de Treinamento")
	End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Report1 = Nothing
    End Sub

End Class
