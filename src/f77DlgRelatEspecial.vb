Option Strict Off
Option Explicit On

''' <summary>
''' Reports > Special: lists the report files (*.rpt) of the reports folder named in the settings
''' and prints the chosen one with the company name formula every report of the module receives.
''' </summary>
Friend Class f77DlgRelatEspecial
    Inherits VBLibrary.VB6Form

    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1
        Select Case button.Key
            Case "SAI" : VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME" : Call sImprime()
        End Select
        Exit Sub
L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 50
        Me.Left = 50

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        Call sCarregaRelatorios()

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Report1 = Nothing
    End Sub

    Private Sub sCarregaRelatorios()

        On Error GoTo L0

        Dim sPasta As String
        Dim sArq As String

        ' CR_f76MontaNomeExterno gives the reports folder, the name and ".rpt", so an empty name
        ' leaves the folder as the directory part.
        sPasta = System.IO.Path.GetDirectoryName(CR_f76MontaNomeExterno("", False, 0))

        sArq = VBLibrary.VB6Methods.Dir6(System.IO.Path.Combine(sPasta, "*.rpt"), FileAttribute.Normal)
        Do While sArq <> ""
            lstRelat.AddItem(System.IO.Path.GetFileNameWithoutExtension(sArq), -1)
            sArq = VBLibrary.VB6Methods.Dir6()
        Loop
        Exit Sub

L0:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Relatórios", 0)

    End Sub

    Private Sub sImprime()

        On Error GoTo L1

        ' Nothing is printed until a report is chosen.
        If lstRelat.ListIndex < 0 Then Exit Sub

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.ReportFileName = CR_f76MontaNomeExterno(lstRelat.List(lstRelat.ListIndex), False, 0)

        If Report1.Action(1) = False Then
            Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

L0:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0

    End Sub

End Class
