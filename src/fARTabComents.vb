''' <summary>
''' Shows the numbered comments for one company, course and date range as text lines. On load, the
''' data object gets the connection, then sCarregaComents reads records until Retorno leaves Normal.
''' The toolbar's SAI key closes the form.
''' </summary>
Friend Class fARTabComents
    Inherits VBLibrary.VB6Form

    Private oComent As New oARFichaComents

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

    Private Sub cmdOK_Click()
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Select Case button.Key
            Case Is = "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
        End Select
        Exit Sub
TrataErro:
        Dim mRet As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = (FMDI.Height - Me.Height) / 2
        Me.Left = (FMDI.Width - Me.Width) / 2
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000000")
        With oComent
            ' Connection and database class must be set here, before sCarregaComents queries.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        sCarregaComents()
    End Sub

    Private Sub sCarregaComents()
        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Cleared first so a reload does not append to the old lines.
        txComents.Text = ""

        With oComent
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_arcCodCurso
            .DataInicio = T_arcDtInicio
            .DataFim = T_arcDtFim
            .TotalSet = True
            .OrdemSet = 0
            .MontaSet(1)

            ' An empty set leaves Retorno non-Normal at once, so the box stays blank; each record
            ' adds a line such as "3 - text".
            Do While .Retorno = xARComents.ARComentarios.Retornos.Normal
                txComents.AppendText(CStr(.NroComentario) & " - " & .Comentario & Chr(13) & Chr(10))
                .LeProximo()
            Loop

        End With

TrataFim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        ' Resuming at TrataFim restores the default cursor after an error too.
        Resume TrataFim
    End Sub
End Class
