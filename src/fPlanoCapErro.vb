' Displays the error held in T_TRN.T_PlnCap and writes the user's answer back to its Status before
' unloading: 0 to continue, 1 to interrupt. Loading reads that shared record, so it must be filled
' first, and a Status already 1 on load disables continuing.
Partial Class fPlanoCapErro

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cmdContinua_Click() Handles cmdContinua.Click

        T_TRN.T_PlnCap.Status = 0
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    Private Sub cmdInterrompe_Click() Handles cmdInterrompe.Click
        T_TRN.T_PlnCap.Status = 1
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        ' Centers the form using only the FMDI window's size, not its position.
        Me.Top = (CR77LibView.FMDI.Height - Me.Height) / 2
        Me.Left = (CR77LibView.FMDI.Width - Me.Width) / 2

        With T_TRN.T_PlnCap
            lblPlanoVR.Caption = .CodPlano & "/" & .VERSAO & "." & .Revisão
            lblCursoEvento.Caption = .Curso & "/" & .CodEvento
            lblMatrIUP.Caption = .Matricula & "/(" & .CodPessoa & ")"
            lblLotacao.Caption = .CodLotacao
            lblMsg.Caption = .MsgErro
            If .Status = 1 Then
                cmdContinua.Enabled = False
            End If
        End With

    End Sub

End Class
