' Searches the library collection table TRN_BIB_ACERVO for a typed argument across any mix of five
' fields chosen with check boxes, and returns the work the user picks. The search click checks the
' input and builds a WHERE fragment of LIKE conditions joined by OR. It hands that fragment to the
' PL1 picklist, which reports the user's choice back through PL1_Change. On a confirmed pick the
' form stores the code in T_bibCodObra, sets T_Retorno to True and unloads itself. Form_Load first
' resets T_Retorno to False and gives PL1 its connection settings, which must be in place before
' the picklist is activated.
#Region "Imports"

Imports CRToolBar80.Botoes

Imports CRLib80.CRLib

Imports CRPLst80.PickListEnums

Imports ADODB.DataTypeEnum

#End Region

Friend Class f77BibliotecaAcervoPesquisa
    Inherits VBLibrary.VB6Form

#Region "Objetos Auxiliares"

    ''' <summary>
    ''' Records whether any search option is checked; assigning True to this Short stores -1, which
    ''' is the value cmdPesquisa_Click tests.
    ''' </summary>
    Dim Opc As Short

#End Region

    ''' <summary>
    ''' Each chkOpc(i) index is tied to one column condition in cmdPesquisa_Click, so reordering
    ''' this array changes which field each box searches.
    ''' </summary>
    Public chkOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        chkOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {chkOpc_004, chkOpc_003, chkOpc_002, chkOpc_001, chkOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cmdPesquisa_Click() Handles cmdPesquisa.Click

        Dim i As Short
        Dim Sql As String
        Dim SubSql As String
        Dim W_wild As String
        Dim W_arg As String

        ' An empty argument shows message 429 and returns without querying.
        If Len(txArgPesquisa.Text) = 0 Then
            oErr.CR_Msg(429, 16, "Pesquisa")
            txArgPesquisa.SetFocus()
            Exit Sub
        End If

        Opc = 0
        For i = 0 To 4
            If chkOpc(i).Value = 1 Then
                Opc = True
                Exit For
            End If
        Next i

        ' When no box is checked, message 428 is shown and the method exits, so the WHERE built
        ' below always has at least one condition.
        If Opc <> -1 Then
            oErr.CR_Msg(428, 16, "Pesquisa")
            Exit Sub
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' --------------------------------------------------------
        If HSIS.BDClasse = 0 Then
            W_wild = "%"
        Else
            W_wild = "%"
        End If

        ' Doubling single quotes keeps the argument inside its SQL string literal, e.g. O'Brien
        ' becomes '%O''Brien%'.
        W_arg = Replace(txArgPesquisa.Text, "'", "''")

        Sql = Sql & " TRN_BIB_ACERVO"
        Sql = Sql & " WHERE"

        ' SubSql stays empty until the first condition is added and then holds " OR", so no
        ' condition gets a leading OR; options 1 and 3 give " TRN_BIB_ACERVO WHERE bibAutores like
        ' '%x%' OR bibDataPublicacao like '%x%'".
        SubSql = ""
        If chkOpc(0).Value = 1 Then
            Sql = Sql & " bibTitulo like '" & W_wild & W_arg & W_wild & "'"
            Sql = Sql & " OR bibSubTitulo like '" & W_wild & W_arg & W_wild & "'"
            SubSql = " OR"
        End If

        If chkOpc(1).Value = 1 Then
            Sql = Sql & SubSql & " bibAutores like '" & W_wild & W_arg & W_wild & "'"
            SubSql = " OR"
        End If

        If chkOpc(2).Value = 1 Then
            Sql = Sql & SubSql & " bibCodEditor like '" & W_wild & W_arg & W_wild & "'"
            SubSql = " OR"
        End If

        If chkOpc(3).Value = 1 Then
            Sql = Sql & SubSql & " bibDataPublicacao like '" & W_wild & W_arg & W_wild & "'"
            SubSql = " OR"
        End If

        If chkOpc(4).Value = 1 Then
            Sql = Sql & SubSql & " bibCodClassificacao like '" & W_wild & W_arg & W_wild & "'"
        End If
        ' --------------------------------------------------------

        PL1.Tipo = CRP_GERAL
        PL1.Titulo = "Pesquisa: Acervo"
        PL1.Campo1 = "bibCodObra"
        PL1.Campo2 = "bibTitulo"
        PL1.Sql = Sql
        PL1.SqlOrdCod = "ORDER BY bibCodObra ASC"
        PL1.SqlOrdAlfa = "ORDER BY bibTitulo ASC"
        ' The hourglass set above stays until PL1 raises Change or TrapError, and both restore the
        ' default pointer.
        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo ErrorHandler

        Dim W_bt As String
        W_bt = button.Key

        ' Only the SAI key has an action; any other key falls through to CloseRoutine.
        Select Case W_bt

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case Else

        End Select

CloseRoutine:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

ErrorHandler:
        Dim W_vazio As Short
        ' The result of CR_ExibeErros is discarded, and execution resumes at CloseRoutine to
        ' restore the pointer.
        W_vazio = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume CloseRoutine

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        ' --------------------------------------------------------------------------------------------------------------
        ' Objetos do sistema
        ' --------------------------------------------------------------------------------------------------------------
        Icon = CType(FMDI, VBLibrary.VB6Form).Icon
        ' Centers the form on the screen.
        Top = (VisualBasic6_Support.Screen6.Height - Height) / 2
        Left = (VisualBasic6_Support.Screen6.Width - Width) / 2
        ' --------------------------------------------------------------------------------------------------------------

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0")

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        ' Title and subtitle search is checked by default.
        chkOpc(0).Value = 1

        T_Retorno = False

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        If Status = True Then
            ' A True Status means a row was chosen, so its returned value becomes the work code
            ' before the form closes.
            T_bibCodObra = CInt(PL1.Retorno1)
            T_Retorno = True
            VBLibrary.VB6Methods.Unload6(Me)
        Else
            T_Retorno = False
        End If

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

End Class
