' Extends the MDI main form of the training module: it builds its menu control arrays, turns menu
' and toolbar clicks into opened child forms, and uses a timer to lock and unlock the module.
' Toolbar buttons call the menu handlers with fixed indexes, so those handlers' index numbering is
' shared by both entry points. The timer keeps its lock state in I_ModBloqInatRestAcesso and
' I_TempoAnterior between ticks. Moving or resizing the form records which monitor it sits on in
' FMDINroTela.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports VBLibrary
Imports VB6 = VBLibrary

Partial Class MDITrein
    Inherits VBLibrary.VB6MdiForm

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The constructor calls the overridden InitializeComponents, which runs the designer setup
        ' and then groups the menu items into indexed arrays.
        MyBase.New()
        InitializeComponents()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'OBSERVAÇÃO: o código a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.mnuArqOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuArqOpc_000, Me.mnuArqOpc_002, Me.mnuArqOpc_003, Me.mnuArqOpc_004, Me.mnuArqOpc_006})
        Me.mnuCadOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuCadOpc_000, Me.mnuCadOpc_001, Me.mnuCadOpc_002, Me.mnuCadOpc_004, Me.mnuCadOpc_006, Me.mnuCadOpc_007, Me.mnuCadOpc_009, Me.mnuCadOpc_011, Me.mnuCadOpc_013, Me.mnuCadOpc_014})
        Me.mnuTrnOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuTrnOpc_000, Me.mnuTrnOpc_002, Me.mnuTrnOpc_003, Me.mnuTrnOpc_004, Me.mnuTrnOpc_006, Me.mnuTrnOpc_008, Me.mnuTrnOpc_010, Me.mnuTrnOpc_011})
        Me.mnuTrnOpcImp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuTrnOpcImp_000, Me.mnuTrnOpcImp_001})
        Me.mnuAvlOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuAvlOpc_000, Me.mnuAvlOpc_002, Me.mnuAvlOpc_004})
        Me.mnuAvlReacOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuAvlReacOpc_000, Me.mnuAvlReacOpc_001, Me.mnuAvlReacOpc_002, Me.mnuAvlReacOpc_004, Me.mnuAvlReacOpc_006, Me.mnuAvlReacOpc_007})
        Me.mnuAvalEficOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuAvalEficOpc_000, Me.mnuAvalEficOpc_001, Me.mnuAvalEficOpc_002, Me.mnuAvalEficOpc_004, Me.mnuAvalEficOpc_006, Me.mnuAvalEficOpc_008, Me.mnuAvalEficOpc_009})
        Me.mnuBibOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuBibOpc_000, Me.mnuBibOpc_001})
        Me.mnuRelOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuRelOpc_000, Me.mnuRelOpc_001, Me.mnuRelOpc_002, Me.mnuRelOpc_003, Me.mnuRelOpc_004, Me.mnuRelOpc_005, Me.mnuRelOpc_006, Me.mnuRelOpc_007, Me.mnuRelOpc_008, Me.mnuRelOpc_010, Me.mnuRelOpc_012, Me.mnuRelOpc_013})
        Me.mnuCustomOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuCustomOpc_000})
        Me.mnuAjuOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {Me.mnuAjuOpc_000, Me.mnuAjuOpc_002})
        Me.ObjectIsInitializing = False
    End Sub

    'Função: mnuOpcoes_Click
    'Sistema: MDITrein
    'Objetivo: Mostra a tela de opções do(s) módulo(s) de acordo com o sistema
    Private Sub mnuOpcoes_Click() Handles mnuOpcoes.Click
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' The title flag is set before the options screen is shown, and the module options are
        ' reloaded after CR_Exibe returns.
        With T_TRN.oOpcMgr
            .CR_MostraTitulo = CR77LibLogin.HSIS.MostraTituloTBar
            .CR_Exibe()
            Call T_TRN.T_sCarregaOpcoes()
        End With
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    'Função: mnuRelOpc_Click
    'Sistema: MDITrein
    'Objetivo: seleciona opção do menu RELATORIOS
    Private Sub mnuRelOpc_Click(ByRef Index As Short)
        ' Errors from a report form are skipped, so the pointer is still restored at the end.
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        picSelEmp.Visible = False
        ' An index with no branch, or with an empty one (10 and 14 to 18), only hides picSelEmp
        ' and toggles the pointer.
        Select Case Index
            Case 0
                f76RelatTreinCompleto.Show()
            Case 1
                f76RelatTreinResumo.Show()
            Case 2
                f76RelatAperfProfissional.Show()
            Case 3
                f76RelatNecessCapat.Show()
            Case 4
                f76RelatTreinExtraPlanoB.Show()
            Case 5
                f76RelatTreinRecDesp.Show()
            Case 6
                ' For custom ID CST0139 a separate DP form is opened in place of the standard one.
                If CR77LibLogin.HSIS.CustomID = "CST0139" Then
                    f76RelatColabNaoTreinadosDP.Show()
                Else
                    f76RelatColabNaoTreinadosNv.Show()
                End If
            Case 7
                f77RelatCursoArea.Show()
            Case 8
                f77RelatGerParticipacoes.Show()
            Case 12
                f77DlgRelatEspecial.Show()
            Case 13
                f77TRNControleVenctoNew.Show()
            Case 14
            Case 15
            Case 16
            Case 17
            Case 18
        End Select
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    'Função: mnuTrnOpc_Click
    'Sistema: MDITrein
    'Objetivo: seleciona opção do menu CADASTROS
    Private Sub mnuTrnOpc_Click(ByRef Index As Short)
        ' Any error jumps to TrataErro, which reports it under "Treinamentos" and restores the
        ' pointer.
        On Error GoTo TrataErro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        picSelEmp.Visible = False
        Select Case Index

            Case 0
                f77PlanoCapacitacao.Show()
            Case 2
                If CR77LibLogin.HSIS.CustomID = "CST0139" Then
                    f76EventoDP.Show()
                Else
                    f76Evento.Show()
                End If
            Case 3
                f76Participantes.Show()
            Case 4
                fHistTreinam.Show()

            Case 6
                ' f77CursoGuia is unloaded before the selection or per-job-title form opens.
                VB6Methods.Unload6(f77CursoGuia)
                f77Selecao.Show()

            Case 8
                VB6Methods.Unload6(f77CursoGuia)
                f76TreinPorCargo.Show()
            Case 11
                f77SolicTreinamento.Show()
        End Select
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Treinamentos")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    'Função: mnuTrnOpcImp_Click
    'Sistema: MDITrein
    'Objetivo: seleciona opção do menu CADASTROS > Importação de Treinamentos
    Private Sub mnuTrnOpcImp_Click(ByRef Index As Short)
        On Error GoTo TrataErro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Select Case Index

            Case 0
                fTreinImportacao.Show()
            Case 1
                fTreinVisualizaImport.Show()
        End Select
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Importação Treinamentos")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Runs on each tick and measures idle time in seconds. While unlocked, it locks the module on
    ''' restricted hours or too long an idle time. While locked, it asks the user to log in again
    ''' and unlocks after a login that returns a user ID.
    ''' </summary>
    Private Sub Timer1_Timer() Handles Timer1.Timer
        Dim LInputInfo As LASTINPUTINFO
        Dim iTempo As Short
        Dim [oF] As VB6.VB6Form

        ' GetLastInputInfo requires cbSize to be set to the structure size before the call.
        LInputInfo.cbSize = VB6Methods.Len6(LInputInfo)
        CR77LibWAPI.GetLastInputInfo(LInputInfo)

        ' Idle seconds are rounded to whole seconds and capped for Short. For example, tick 125400
        ' with dwTime 5000 gives 120400 ms, which becomes 120.
        iTempo = Math.Min(CDbl(FormatNumber((CR77LibWAPI.GetTickCount() - LInputInfo.dwTime) / 1000, 0)), Short.MaxValue)

        ' Lock conditions are checked only while unlocked, and each such tick stores the current
        ' idle time as the baseline.
        If I_ModBloqInatRestAcesso = False Then
            I_TempoAnterior = iTempo
            ' For users with a nonzero level and restriction enabled, restricted hours lock
            ' immediately. Outside those hours, the idle limit still applies.
            If I_RestricaoHorario = 1 And HSIS.UsrNivel <> 0 Then 'Verifica restrição de horário independentemente se ele está processando geração de folha
                If Not oModObj.CR_f77VerificaRestrHorario(HSIS.UsrNome, I_ProcGeracaoAtivo) Then
                    If I_TempoMaxInatividade > 0 Then
                        ' The limit is set in minutes. A value of 5 locks once idle time reaches
                        ' 300 seconds, and a value of 0 disables the idle lock.
                        If iTempo >= (I_TempoMaxInatividade * 60) Then
                            oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                        Else
                            GoTo SaiSubProc
                        End If
                    Else
                        GoTo SaiSubProc
                    End If
                Else
                    oAudit.CR_Registra("Módulo bloqueado por entrada em horário restrito")
                End If
            Else
                If I_TempoMaxInatividade > 0 Then
                    If iTempo >= (I_TempoMaxInatividade * 60) Then
                        oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                    Else
                        GoTo SaiSubProc
                    End If
                Else
                    GoTo SaiSubProc
                End If
            End If
            ' Locking disables the file menu entries and the company button, marks the status bar
            ' BLOQUEADO, and disables every other visible form.
            FMDI.Timer1.Interval = 1000
            I_ModBloqInatRestAcesso = True
            sSetStatus(False)
            FMDI.mnuArqOpc(0).Enabled = False
            FMDI.mnuArqOpc(2).Enabled = False
            FMDI.mnuArqOpc(3).Enabled = False
            FMDI.mnuArqOpc(4).Enabled = False
            FMDI.mnuArqOpc(6).Enabled = False
            picSelEmp.Visible = False
            Toolbar.Buttons("EMPRESA").Enabled = False
            stBar.Panels(3).Text = "BLOQUEADO"
            For Each [oF] In VisualBasic6_Support.Forms6
                If [oF].Visible And [oF].Name <> Me.Name Then
                    [oF].Enabled = False
                End If
            Next [oF]
        End If
        ' During generation processing, the login prompt is held back until new input lowers the
        ' idle time below the baseline. Without that processing, it appears at once.
        If I_ProcGeracaoAtivo > 0 And iTempo >= I_TempoAnterior Then Exit Sub
        Dim oLoginBlq As CRLgnMgr80.CRPerfil
        ' If the login returns Nothing or an empty user ID, the module stays locked and the next
        ' tick tries again.
        oLoginBlq = oLogin.CR_LoginInternoFlexivel(HSIS.UsrNome)
        If Not oLoginBlq Is Nothing Then
            If Not oLoginBlq.CR_UserID = "" Then
                ' The returned profile replaces the session user data, and the audit user ID is
                ' stored in upper case.
                HSIS.UsrNivel = oLoginBlq.CR_UserNivel
                HSIS.UsrNome = oLoginBlq.CR_UserID
                HSIS.UsrNomeNivel = oLoginBlq.CR_UserNomeNivel
                HSIS.UsrPrivilegioNivel = oLoginBlq.CR_UserPrivilegioNivel
                oAudit.CR_aUserID = UCase(HSIS.UsrNome)
                sSetStatus(True)
                ' Status is enabled first and turned off again if the access check for the module
                ' fails.
                If Not T_TRN.T_fVerificaAcesso() Then
                    sSetStatus(False)
                End If
            Else
                Exit Sub
            End If
            ' Unlocking reverses the lock and re-enables every form that is disabled at this
            ' point.
            FMDI.mnuArqOpc(0).Enabled = True
            FMDI.mnuArqOpc(3).Enabled = True
            FMDI.mnuArqOpc(2).Enabled = True
            FMDI.mnuArqOpc(4).Enabled = True
            FMDI.mnuArqOpc(6).Enabled = True
            stBar.Panels(3).Text = "ATIVO"
            For Each [oF] In VisualBasic6_Support.Forms6
                If [oF].Enabled = False Then [oF].Enabled = True
            Next [oF]
            I_ModBloqInatRestAcesso = False
            FMDI.Timer1.Interval = 1000
            ' The baseline is reset so the next check starts from the current idle time.
            I_TempoAnterior = iTempo
            oAudit.CR_Registra("Módulo desbloqueado")
        End If
SaiSubProc:
    End Sub

    ''' <summary>
    ''' Each key forwards to a menu handler with that menu's index. Errors are skipped silently.
    ''' </summary>
    Private Sub toolBar_ButtonClick(ByVal Button As VB6.VB6Button) Handles Toolbar.ButtonClick
        On Error Resume Next
        Select Case Button.Key
            Case "SAI"
                Call mnuArqOpc_click(6)
            Case "EMPRESA"
                Call mnuArqOpc_click(0)
            Case "CALENDAR"
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' The date chosen in the calendar is kept in I_dArgRet.
                I_dArgRet = oCalend.CR_GetData("")
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Case "CALC"
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' The calculator is started only when CR_f76Executando reports it is not already
                ' running.
                If Not CR_f76Executando("Calculadora") Then
                    Shell("calc.exe", vbNormalFocus)
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Case "AJUDA"
                Call mnuAjuOpc_click(0)
            Case "INSTRUT"
                Call mnuCadOpc_click(2)
            Case "CURSOS"
                Call mnuCadOpc_click(0)
            Case "PLANOCAP"
                Call mnuTrnOpc_click(0)
            Case "AGENDA"
                Call mnuTrnOpc_click(2)
            Case "PARTICIP"
                Call mnuTrnOpc_click(3)
            Case "HISTORICO"
                Call mnuTrnOpc_click(4)
            Case "QUESTAO"
                Call mnuAvlReacOpc_click(2)
            Case "FICHAAVAL"
                Call mnuAvlReacOpc_click(4)
            Case "BIBLIOTECA"
                Call mnuBibOpc_click(0)
            Case "IMPORTA"
                Call mnuTrnOpcImp_click(0)
            Case "GRAVATELA"
                sAbreGravador()
        End Select
    End Sub

    Private Sub MDITrein_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged
        Call GetPosMonitor()
    End Sub

    Private Sub MDITrein_Resize() Handles Me.Resize
        Call GetPosMonitor()
        ' Each resize also reapplies the background image for the current custom ID.
        CR77LibView.CR_s76SetaImgFundo(HSIS.CustomID)
    End Sub

    ''' <summary>
    ''' With two or more screens, the form counts as being on screen 1 when its horizontal center
    ''' passes the width of the first entry in Screen.AllScreens. For example, with a width of 1920,
    ''' X=1500 and a form width of 1000 give a center of 2000, so the result is 1.
    ''' </summary>
    Private Sub GetPosMonitor()
        If Screen.AllScreens.Count >= 2 Then
            If Me.Location.X + (Me.Size.Width \ 2) > Screen.AllScreens(0).Bounds.Width Then
                FMDINroTela = 1
            Else
                FMDINroTela = 0
            End If
        Else
            FMDINroTela = 0
        End If
    End Sub
End Class
