' Sets up a form that builds a report selection filter from the chosen report type, local-code
' option and date range, then runs the report through a report manager. Form_Load creates that
' manager and disables the current-local options when no local code is set. The toolbar's IMPRIME
' key calls sImprime, which logs on, sets formulas and the report file, and runs it. Option-button
' click handlers enable one frame of date fields and blank the masks and text of the other. Unload
' releases the manager.
Option Strict Off
Option Explicit On
Imports CR77Lib.CR_Library
Imports VB = Microsoft.VisualBasic
Imports CR77LibType
Imports VB6 = VBLibrary

Partial Friend Class f76LocalImprime
    Inherits VB6.VB6Form
    ''' <summary>
    ''' Shared by sImprime and the load and unload handlers; Form_Load replaces this instance and
    ''' Form_Unload sets it to Nothing.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc2 = New VB6.VB6ControlArray(Of VB6.VB6OptionButton)(New VB6.VB6OptionButton() {optOpc2_001, optOpc2_000})
        optTipoEmissao = New VB6.VB6ControlArray(Of VB6.VB6OptionButton)(New VB6.VB6OptionButton() {optTipoEmissao_001, optTipoEmissao_000})
        optOpc = New VB6.VB6ControlArray(Of VB6.VB6OptionButton)(New VB6.VB6OptionButton() {optOpc_000, optOpc_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()
        ' Any runtime error goes to L1, is shown, and resumes at FIM, so the hourglass cursor is
        ' reset on every exit path.
        On Error GoTo L1
        Dim cmdBase As String = "", clauFiltro As String = ""
        Dim dDtIni, dDtFim As Object

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        ' Doubling quotes keeps the code valid inside the quoted formula literal: A'B becomes
        ' A''B.
        cmdBase = Trim(T_TRN.T_locCodLocal).Replace("'", "''")
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' Select Case True runs the first emission option whose Value is True; if neither is set,
        ' no report file is chosen and the filter stays empty.
        Select Case True
            Case Me.optTipoEmissao(0).Value 'Cadastro de Locais
                Report1.SelectionFormula = ""
                ' Only optOpc(1) restricts the list to the current local; otherwise the empty
                ' filter selects every local.
                If optOpc(1).Value Then
                    clauFiltro = "{TRN_LOCAL.locCodLocal} = '" & cmdBase & "'"
                End If
                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                Report1.ReportFileName = CR_f76MontaNomeExterno("rtlocl", False, 0)

            Case Me.optTipoEmissao(1).Value 'Uso de Locais
                Report1.SelectionFormula = ""
                If Me.optOpc2(1).Value Then
                    ' An invalid date shows a message, returns focus to the field and jumps to
                    ' FIM, so the report is not run.
                    If Not VB6.VB6Methods.IsDate6(mskdtIniCorrente.FormattedText) Then
                        VB6.VB6Methods.MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aviso")
                        mskdtIniCorrente.SetFocus()
                        GoTo FIM
                    End If

                    If Not VB6.VB6Methods.IsDate6(mskdtFimCorrente.FormattedText) Then
                        VB6.VB6Methods.MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aviso")
                        mskdtFimCorrente.SetFocus()
                        GoTo FIM
                    End If

                    clauFiltro = "{TRN_LOCAL.locCodLocal} = '" & cmdBase & "'"

                    'Trabalha com as datas do outro frame ...
                    dDtIni = mskdtIniCorrente.FormattedText
                    dDtFim = mskdtFimCorrente.FormattedText
                Else
                    If Not VB6.VB6Methods.IsDate6(mskdtIniTodos.FormattedText) Then
                        VB6.VB6Methods.MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aviso")
                        mskdtIniTodos.SetFocus()
                        GoTo FIM
                    End If

                    If Not VB6.VB6Methods.IsDate6(mskdtFimTodos.FormattedText) Then
                        VB6.VB6Methods.MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aviso")
                        mskdtFimTodos.SetFocus()
                        GoTo FIM
                    End If

                    dDtIni = mskdtIniTodos.FormattedText
                    dDtFim = mskdtFimTodos.FormattedText
                End If

                If Trim(clauFiltro) <> "" Then clauFiltro = clauFiltro & " AND "

                ' Year, Month and Day take the date text apart and rebuild it as Date(y,m,d)
                ' values in the report formula, giving "{TRN_LOCAL.locCodLocal} = 'X' AND
                ' {TRN_EVENTO.EVEDATAINICIO} in Date(y,m,d) to  Date(y,m,d)".
                clauFiltro = clauFiltro & " {TRN_EVENTO.EVEDATAINICIO} in Date(" & Year(dDtIni) & "," & Month(dDtIni) & "," & Day(dDtIni) & ") to  Date(" & Year(dDtFim) & "," & Month(dDtFim) & "," & Day(dDtFim) & ")"

                'Mostrar o nome da empresa ...
                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)

                'Nome do Relatório ...
                Report1.ReportFileName = CR_f76MontaNomeExterno("rtuloc", False, 0)
        End Select

        ' The filter is set once here, after the blank assignments made inside each case.
        Report1.SelectionFormula = clauFiltro

        ' A False return from Action(1) means the run failed, and the manager's own error code and
        ' message are displayed.
        If Not Report1.Action(1) Then
            oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
' Normal completion, failed validation and the error handler all end here so the cursor is
' restored.
FIM:
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume FIM
        Resume

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VB6.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1
        ' Any key other than SAI or IMPRIME is ignored.
        Select Case button.Key
            Case "SAI"
                VB6.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
        Exit Sub
L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        ' With no current local code, the options that filter by it are disabled, leaving only the
        ' all-locals choices.
        If Trim(T_TRN.T_locCodLocal) = "" Then
            Me.optOpc(1).Enabled = False
            Me.optOpc2(1).Enabled = False
        End If

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' Replaces the instance created at declaration and sets its preview title before any
        ' print.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Cadastro de Locais")

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Unload continues even if releasing the manager raises an error.
        On Error Resume Next
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        Report1 = Nothing

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub mskdtFimCorrente_GotFocus() Handles mskdtFimCorrente.GotFocus
        ' The mask is set on focus because the click handlers clear it on fields in the disabled
        ' frame.
        mskdtFimCorrente.Mask = "##/##/####"
    End Sub
    Private Sub mskdtFimTodos_GotFocus() Handles mskdtFimTodos.GotFocus
        mskdtFimTodos.Mask = "##/##/####"
    End Sub
    Private Sub mskdtIniCorrente_GotFocus() Handles mskdtIniCorrente.GotFocus
        mskdtIniCorrente.Mask = "##/##/####"
    End Sub
    Private Sub mskdtIniTodos_GotFocus() Handles mskdtIniTodos.GotFocus
        mskdtIniTodos.Mask = "##/##/####"
    End Sub
    Private Sub optOpc2_Click(ByRef Index As Short)
        ' Index 0 enables the all-locals frame and blanks the current-local dates; index 1 does
        ' the reverse, so the blanked pair fails IsDate6 if it is read.
        Select Case (Index)
            Case 0
                fraUsoTodos.Enabled = True
                fraUsoCorrente.Enabled = False
                'Desabilitar acesso ao campo de digitação enquanto o mesmo não estiver habilitado
                'de forma a evitar introdução de valores inválidos ...
                mskdtIniCorrente.Mask = ""
                mskdtFimCorrente.Mask = ""
                mskdtIniCorrente.Text = ""
                mskdtFimCorrente.Text = ""

            Case 1
                fraUsoCorrente.Enabled = True
                fraUsoTodos.Enabled = False
                'Desabilitar acesso ao campo de digitação enquanto o mesmo não estiver habilitado
                'de forma a evitar introdução de valores inválidos ...
                mskdtIniTodos.Mask = ""
                mskdtFimTodos.Mask = ""
                mskdtIniTodos.Text = ""
                mskdtFimTodos.Text = ""
        End Select
    End Sub
    Private Sub optTipoEmissao_Click(ByRef Index As Short)
        Select Case (Index)
            ' Both date pairs are blanked here; the last assignments leave fraUsoCorrente enabled
            ' and fraUsoTodos disabled.
            Case 0   'Cadastro de Locais
                fraOpcoesCL.Enabled = True
                fraOpcoesUL.Enabled = False

                fraUsoTodos.Enabled = True
                fraUsoCorrente.Enabled = False

                'Desabilitar acesso ao campo de digitação enquanto o mesmo não estiver habilitado
                'de forma a evitar introdução de valores inválidos ...
                mskdtIniCorrente.Mask = ""
                mskdtFimCorrente.Mask = ""
                mskdtIniCorrente.Text = ""
                mskdtFimCorrente.Text = ""

                fraUsoCorrente.Enabled = True
                fraUsoTodos.Enabled = False

                'Desabilitar acesso ao campo de digitação enquanto o mesmo não estiver habilitado
                'de forma a evitar introdução de valores inválidos ...
                mskdtIniTodos.Mask = ""
                mskdtFimTodos.Mask = ""
                mskdtIniTodos.Text = ""
                mskdtFimTodos.Text = ""
            ' Only the option frames switch here, and the date fields are left as they were.
            Case 1
                fraOpcoesUL.Enabled = True
                fraOpcoesCL.Enabled = False
        End Select
    End Sub
End Class
