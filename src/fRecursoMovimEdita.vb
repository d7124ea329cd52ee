' Dialog that adds or edits one movement of a resource, exchanging data with its caller through
' shared T_ variables instead of parameters. Form_Load picks the mode from T_ModoOperacao (0
' edits, any other value adds) and fills the fields from the T_tmr values. Typing in the fields
' enables the Save button. Save validates the fields, fills oMovRec, calls Salva and unloads the
' form. Form_QueryUnload offers to save pending changes, and Form_Unload copies the fields back
' into the T_ globals and sets T_Retorno, which is False when lfCancela is set.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports VisualBasic6_Support
Imports CRToolBar80

Friend Class fRecursoMovimEdita
	Inherits VBLibrary.VB6Form

    Public optTpMov As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	''' <summary>
	''' Either 1 (add) or 2 (edit); passed to oMovRec.Salva and reset to 2 after a successful save.
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' While True, Change handlers do not enable Save, so values filled by code do not count as
	''' user edits.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' Set when Salva reports an error or the user declines to save on exit; makes Form_Unload
	''' return False and skip writing back the globals.
	''' </summary>
	Private lfCancela As Boolean
	Private oMovRec As New oMovRecurso
	
	
    ''' <summary>
    ''' Dispatches toolbar buttons by key; only exit and save do work here.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_Clicado
        Select Case button.Key
            Case "SAI" '- Botao Saida
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI", "EDITA", "EXCLUI", "CANCELA" '- Botoes de Acao
            Case "SALVA" '- Botao Salva
                ' Fields are checked in order: number, date, quantity, price. The first failure
                ' shows a message, focuses the field and leaves the form open.
                If Not VB6Methods.IsNumeric6(txNroLanc.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    txNroLanc.SetFocus()
                    Exit Sub
                Else
                    ' T_tmrNroLanc is updated even when a later check fails.
                    T_tmrNroLanc = CShort(Me.txNroLanc.Text)
                End If
                If Not VB6Methods.IsDate6(Me.txeDataMov.Text) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    If Me.txeDataMov.Visible Then Me.txeDataMov.SetFocus()
                    Exit Sub
                Else
                    T_tmrDataMovim = Me.txeDataMov.Text
                End If
                ' An empty quantity becomes 0 so it passes IsNumeric and the later CDbl; price
                ' gets the same treatment below.
                If VB6Methods.Len6(Me.txQtd.Text) = 0 Then Me.txQtd.Text = CStr(0)
                If Not VB6Methods.IsNumeric6(Me.txQtd.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    Me.txQtd.SetFocus()
                    Exit Sub
                End If
                If VB6Methods.Len6(Me.txPreco.Text) = 0 Then Me.txPreco.Text = CStr(0)
                If Not VB6Methods.IsNumeric6(Me.txPreco.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    Me.txPreco.SetFocus()
                    Exit Sub
                End If
                With oMovRec
                    .CodEmpresa = P_EmpCurso
                    .CodRecurso = T_recCodRecurso
                    .TipoMovimento = T_tmrTipoMov
                    .NroLancamento = CShort(Me.txNroLanc.Text)
                    .DataMovimento = Me.txeDataMov.Text
                    .Quantidade = CDbl(Me.txQtd.Text)
                    .Preco = CDbl(Me.txPreco.Text)
                    .Documento = Me.txDocum.Text
                    .Responsavel = Me.txRespons.Text
                    .Salva(lfModoEdicao)
                    ' Retorno above 2 is shown as an error and marks the dialog cancelled, and 0
                    ' means success. Values 1 or 2 do neither. The form unloads after the With
                    ' block in every case.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        lfCancela = True
                    ElseIf .Retorno = 0 Then
                        oAudit.CR_Registra("Movim. do Recurso/" & If(T_ModoOperacao = 1, "Inclui", "Edita") & "Cód.:" & T_recCodRecurso)
                        ' Disabling Save stops Form_QueryUnload from asking about unsaved changes
                        ' during the unload that follows.
                        lfModoEdicao = 2 '# Volta ao modo Edita
                        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.ctbSalva, crEnumTBBotaoStatus.Desabilitado)
                        If T_ModoOperacao = 1 Then
                            ' In add mode the new movement is also passed on to T_fMovimRecurso,
                            ' with the date control itself, type, quantity and price.
                            Call T_fMovimRecurso(T_recCodRecurso, Me.txeDataMov, T_tmrTipoMov, CDbl(Me.txQtd.Text), CDbl(Me.txPreco.Text))
                        End If
                    End If
                End With
                '- Descarrega Forme de Movimentação
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select
Saida_Clicado:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_Clicado:
        ' Shows the error, then resumes at the exit label to restore the mouse pointer.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida_Clicado
    End Sub
	
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        ' From here on, errors are ignored so loading continues even if a call such as SetFocus
        ' fails.
        On Error Resume Next
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0002000")
        ' Posiciona Form
        Me.Top = (Screen6.Height - Me.Height) / 2
        ' Centres the form on the screen.
        Me.Left = (Screen6.Width - Me.Width) / 2
        ' Inicializa Objetos
        With oMovRec
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        ' Recurso
        txCdRec.Text = T_recCodRecurso
        txDescRec.Text = T_recDenominacao
        lfCancela = False
        '* Controla se movimento SAI/ENTRA é manipulável
        If T_tmrModoEdMov Then
            optTpMov(0).Enabled = False
            optTpMov(1).Enabled = False
            txPreco.Enabled = False
            txQtd.Enabled = False
        End If
        ' In edit mode the number and date, which identify the movement, are locked as well.
        If T_ModoOperacao = 0 Then
            ' Modo Edita
            Me.Caption = "Edita Movimento de Recurso"
            lfLoading = True
            lfModoEdicao = 2
            txNroLanc.Enabled = False
            txeDataMov.Enabled = False
            optTpMov(0).Enabled = False
            optTpMov(1).Enabled = False
            txPreco.Enabled = False
            txQtd.Enabled = False
        Else
            ' Modo Inclui
            Me.Caption = "Inclui Movimento de Recurso"
            ' In add mode loading is not flagged, so the fills below trigger the Change handlers.
            lfLoading = False
            lfModoEdicao = 1
            txeDataMov.Enabled = True
            txNroLanc.Enabled = True
            txeDataMov.SetFocus()
        End If
        '- Pega Dados do TMR
        txNroLanc.Text = CStr(T_tmrNroLanc)
        ' In add mode, setting the date fires txeDataMov_Change, which replaces the number just
        ' shown with the next free one.
        txeDataMov.Text = T_tmrDataMovim
        optTpMov(T_tmrTipoMov).Value = True
        ' Quantity is shown with four decimals and price with two.
        txQtd.Text = VB6Methods.Format6(T_tmrQuantMov, "#,##0.0000", 0, 0)
        txPreco.Text = VB6Methods.Format6(T_tmrPrecoMov, "#,##0.00", 0, 0)
        txDocum.Text = T_tmrDocumento
        txRespons.Text = T_tmrResponsavel
        lfLoading = False
    End Sub
	
    ''' <summary>
    ''' Runs only when Save is enabled, meaning edits are pending. Yes cancels this unload and
    ''' clicks Save, which validates and unloads by itself. No marks the dialog cancelled.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.ctbSalva) Then
            If oErr.CR_Msg(1, 36, "Saída") = System.Windows.Forms.DialogResult.Yes Then
                Cancel = -1
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.ctbSalva)
            Else
                lfCancela = True
            End If
        End If
    End Sub
	
    ''' <summary>
    ''' The caller reads T_Retorno and the T_ values written here; nothing is copied back when the
    ''' dialog is cancelled.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        If lfCancela Then
            T_Retorno = False
        Else
            T_Retorno = True
            T_recCodRecurso = Me.txCdRec.Text
            T_recDenominacao = Me.txDescRec.Text
            ' The first option means type 0 and any other selection means type 1.
            If Me.optTpMov(0).Value Then
                T_tmrTipoMov = 0
            Else
                T_tmrTipoMov = 1
            End If
            T_tmrDataMovim = Me.txeDataMov.Text
            T_tmrQuantMov = CDbl(Me.txQtd.Text)
            T_tmrPrecoMov = CDbl(Me.txPreco.Text)
            T_tmrDocumento = Me.txDocum.Text
            T_tmrResponsavel = Me.txRespons.Text
        End If
    End Sub
	
    ''' <summary>
    ''' Keeps T_tmrTipoMov in step with the chosen option; the first option maps to 0 and anything
    ''' else to 1.
    ''' </summary>
    Private Sub optTpMov_Click(ByRef Index As Short)
        If optTpMov(0).Value Then
            T_tmrTipoMov = 0
        Else
            T_tmrTipoMov = 1
        End If
    End Sub
	
    Private Sub txDocum_Change() Handles txDocum.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.ctbSalva, crEnumTBBotaoStatus.Habilitado)
        End If
    End Sub
	
    ''' <summary>
    ''' In add mode each valid date asks oMovRec for the free movement number for company, resource,
    ''' date and type, and stores it in T_tmrNroLanc and the field.
    ''' </summary>
    Private Sub txeDataMov_Change() Handles txeDataMov.Change
        If T_ModoOperacao = 1 And VB6Methods.IsDate6(Me.txeDataMov.Text) Then
            With oMovRec
                .CodEmpresa = P_EmpCurso
                .CodRecurso = T_recCodRecurso
                .DataMovimento = Me.txeDataMov.Text
                .TipoMovimento = T_tmrTipoMov
                T_tmrNroLanc = .GetNroLancLivre()
                txNroLanc.Text = CStr(T_tmrNroLanc)
            End With
        End If
    End Sub
	
    Private Sub txeDataMov_GotFocus() Handles txeDataMov.GotFocus
        ' The date mask is applied only while the field has focus and is removed on leaving it.
        Me.txeDataMov.Mask = "##/##/####"
    End Sub
	
    Private Sub txeDataMov_LostFocus() Handles txeDataMov.LostFocus
        Me.txeDataMov.Mask = ""
    End Sub
	
    Private Sub txPreco_Change() Handles txPreco.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.ctbSalva, crEnumTBBotaoStatus.Habilitado)
        End If
    End Sub
	
    Private Sub txPreco_KeyPress(ByRef KeyAscii As Short) Handles txPreco.KeyPress
        ' Enter is swallowed, and a typed period (46) becomes a comma (44), so decimals always use
        ' the comma separator.
        If KeyAscii = System.Windows.Forms.Keys.Enter Then
            KeyAscii = 0
        End If
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub
	
    Private Sub txQtd_Change() Handles txQtd.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.ctbSalva, crEnumTBBotaoStatus.Habilitado)
        End If
    End Sub
	
    Private Sub txQtd_KeyPress(ByRef KeyAscii As Short) Handles txQtd.KeyPress
        ' Same key handling as the price field: Enter is dropped and a period is turned into a
        ' comma.
        If KeyAscii = System.Windows.Forms.Keys.Enter Then
            KeyAscii = 0
        End If
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub
	
    Private Sub txRespons_Change() Handles txRespons.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.ctbSalva, crEnumTBBotaoStatus.Habilitado)
        End If
    End Sub
	
    ''' <summary>
    ''' The constructor runs InitializeComponents, which also builds the optTpMov array used
    ''' throughout the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        ' Construtor
        InitializeComponents()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.optTpMov = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optTpMov_001, Me.optTpMov_000})
        Me.ObjectIsInitializing = False
    End Sub
End Class
