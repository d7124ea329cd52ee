' Shows one person's identification details read-only. On load it centres itself over the main MDI
' window, loads the record for FLASH_lCodPessoa through oPff, and fills each label with a
' code-name pair; OK just unloads the form.
Partial Friend Class fIDPessoa
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Created with the form and used only in Form_Load, where BD, CodPessoa and TipoBanco are set
    ''' before MontaSet is called.
    ''' </summary>
    Private oPff As oPessoaFisFunc = New oPessoaFisFunc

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

    Private Sub cmdOK_Click() Handles cmdOK.Click
        Unload6(Me)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        ' Centres the form over FMDI: for a height of 6000 and a form height of 2000, Top becomes
        ' (6000-2000)/2 = 2000.
        Me.Top = (CR77LibView.FMDI.Height - Me.Height) / 2
        Me.Left = (CR77LibView.FMDI.Width - Me.Width) / 2
        Me.Icon = CR77LibView.FMDI.Icon

        With oPff
            .BD = HSIS.BDConexao
            .CodPessoa = FLASH_lCodPessoa
            .TipoBanco = HSIS.BDClasse
            .MontaSet()
            ' Labels are filled only when Retorno is 0; otherwise they keep their designer
            ' captions.
            If .Retorno = 0 Then
                lblColab.Caption = .Matricula & "-" & .NomeExtenso
                lblDtAdmin.Caption = Format6(.DataAdmissao, "dd/mm/yyyy", 0, 0)
                lblCargo.Caption = .CodCargo & "-" & CR77Lib.oModObj.CR_f76GetNomeCargo(P_EmpCargo, .CodCargo)
                lblNroFilial.Caption = CStr(.NroFilial) & "-" & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial)
                lblLotacao.Caption = .CodLotacao & "-" & CR77Lib.oModObj.CR_fGetNomeLotacao(P_EmpLotac, .CodLotacao)
                ' A supervisor code of zero or below leaves the label blank and skips the name
                ' lookup.
                If .CodigoSupervisor <= 0 Then
                    lblSupervisor.Caption = ""
                Else
                    lblSupervisor.Caption = .CodigoSupervisor & "-" & CR77Lib.oModObj.CR_fGetNomePessoa(.CodigoSupervisor)
                End If

            End If
        End With


    End Sub
End Class
