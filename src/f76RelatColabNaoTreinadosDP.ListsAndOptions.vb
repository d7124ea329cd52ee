' Fills checked lists of lotações and situações from the database, and switches which filter tabs,
' frames and check boxes are enabled as the user picks a report option. Each SSTabFiltros list is
' loaded through sCarregaFiltros only the first time its tab is shown while the list is empty. The
' training-group list is also reloaded when a course is clicked under option 11, or when the end
' date is complete or blank on tab 9. Both loaders run the query, clear the list, add one
' "code-description" item per row, then close the recordset at L0; errors are routed through
' oErr.CR_TrataErros.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f76RelatColabNaoTreinadosDP
    Inherits VBLibrary.VB6Form

    Dim Sql As String = "" 'Armazena comandos SQL

    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    'Exigido pelo Windows Form Designer

    Private Sub sCarregaLotacoes(ByRef pLstLotac As VBLibrary.VB6CheckedListBox)
        Dim pSQL As String = ""
        Dim adotemp As ADODB.Recordset
        On Error GoTo L1

        pSQL = "SELECT lotCodLotacao, lotDenominacao FROM LOTACAO"
        ' Single quotes in the company code are doubled so the value stays inside the SQL literal,
        ' e.g. O'B becomes O''B.
        pSQL = pSQL & " WHERE lotCodEmpresa = '" & VB.Replace(P_EmpLotac, "'", "''") & "'"
        pSQL = pSQL & " AND lotHabilitado=0"
        pSQL = pSQL & " ORDER BY lotCodLotacao ASC"

        adotemp = HSIS.BDConexao.Execute(pSQL)
        ' The list is cleared only after the query has returned, so a failed query jumps to L1 and
        ' leaves the previous items in place.
        pLstLotac.Clear()

        Do While adotemp.EOF = False
            ' The code is trimmed, padded with ten spaces and cut to ten characters, so "-" always
            ' sits at position 11. For example, "A12" becomes "A12" plus seven spaces and then "-"
            ' and the name. Codes longer than ten characters are truncated.
            pLstLotac.AddItem(VB.Left(VB.Trim(adotemp.Fields("lotCodlotacao").Value) & VB.Space(10), 10) & "-" & adotemp.Fields("lotDenominacao").Value)
            adotemp.MoveNext()
        Loop
' Both normal completion and the error handler end here, so the recordset is closed on either
' path.
L0:
        If Not adotemp Is Nothing Then
            adotemp.Close()
        End If
        adotemp = Nothing
        pSQL = ""
        Exit Sub
L1:
        ' A return value of 5 resumes at the statement after the one that failed, unless the query
        ' failed and left no recordset. Any other value
        ' goes to L0, which closes the recordset and leaves.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Lotações")
            Case 5 'retorno em caso de erro
                If Not adotemp Is Nothing Then Resume Next
        End Select
        Resume L0
    End Sub


    Private Sub sCarregaSituacao(ByRef pLstSit As VBLibrary.VB6CheckedListBox)
        Dim pSQL As String = ""
        Dim adotemp As ADODB.Recordset
        On Error GoTo L1

        pSQL = "SELECT cadCodDetAssunto, cadDenominacao"
        pSQL = pSQL & " FROM"
        pSQL = pSQL & " SITUACAO"
        pSQL = pSQL & " ORDER BY cadCodDetAssunto ASC"
        adotemp = HSIS.BDConexao.Execute(pSQL)
        pLstSit.Clear()
        Do While adotemp.EOF = False
            ' Unlike the lotações list, the code is not padded, so the position of "-" varies with
            ' the code's length.
            pLstSit.AddItem(adotemp.Fields("cadCodDetAssunto").Value & "-" & adotemp.Fields("cadDenominacao").Value)
            adotemp.MoveNext()
        Loop
L0:
        If Not adotemp Is Nothing Then
            adotemp.Close()
        End If
        adotemp = Nothing
        pSQL = ""
        Exit Sub
L1:
        ' The same return-value handling as in sCarregaLotacoes applies, with its own caption.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Situações")
            Case 5 'retorno em caso de erro
                If Not adotemp Is Nothing Then Resume Next
        End Select
        Resume L0
    End Sub

    Private Sub LstCurso_Click() Handles LstCurso.Click
        ' Only option 11 links the course list to the training-group list, which is then reloaded
        ' on every course click.
        If opColNTrein(11).Value = True Then
            sCarregaFiltros(hTipoItem.h9AgTreinamentos, lstAgEventos)
        End If
    End Sub

    ''' <summary>
    ''' Option 0 enables frVerif, clears and disables the course dates, and turns off SSTab1 tab 7
    ''' and individual printing; every other option reverses this. Options 3 to 11 then enable a
    ''' single filter tab, Index - 2; for example, option 5 enables tab 3 (locais). Option 12
    ''' enables every filter tab.
    ''' </summary>
    Private Sub opColNTrein_Click(ByRef Index As Short)
        Dim Indice As Short
        Select Case Index
            Case 0
                frVerif.Enabled = True
                SSTab1.TabEnabled(7) = False
                chkImpIndiv.Value = System.Windows.Forms.CheckState.Unchecked
                chkImpIndiv.Enabled = False

                mskDtCursoI.Text = ""
                mskDtCursoF.Text = ""
                frDataCurso.Enabled = False

            Case Else
                frVerif.Enabled = False
                SSTab1.TabEnabled(7) = True
                chkImpIndiv.Enabled = True
                frDataCurso.Enabled = True
        End Select

        ' The loop starts at 1, so filter tab 0 is never disabled here.
        For Indice = 1 To SSTabFiltros.Tabs - 1
            SSTabFiltros.TabEnabled(Indice) = False
        Next

        ' Frame1 ends up enabled only for options 0, 1 and 2, because options 3 to 11 disable it
        ' again below, and option 12 leaves it unchanged.
        If Index <> 12 Then
            Frame1.Enabled = True
        End If

        ' This covers options 3 to 11 only. Option 11 maps to tab 9, the training-group tab that
        ' LstCurso_Click reloads.
        If Index <> 0 And (Index <> 1) And (Index <> 2) And (Index <> 12) Then
            SSTabFiltros.TabEnabled(Index - 2) = True
            Frame1.Enabled = False
            chkImpIndiv.Value = System.Windows.Forms.CheckState.Unchecked
            chkImpIndiv.Enabled = False
        End If

        If Index = 12 Then
            For Indice = 1 To SSTabFiltros.Tabs - 1
                SSTabFiltros.TabEnabled(Indice) = True
            Next
            chkImpIndiv.Enabled = False
        End If

    End Sub

    Private Sub SSTabFiltros_Click(ByRef value As Short) Handles SSTabFiltros.Click
        ' Pending window messages are processed before a possibly slow list load starts.
        VB6Methods.DoEvents6()
        Select Case SSTabFiltros.Tab
            Case 1
                If lstAreas.ListCount = 0 Then
                    sCarregaFiltros(hTipoItem.h1AreasConhec, lstAreas)
                End If
            Case 2
                If lstGrupoCurso.ListCount = 0 Then
                    sCarregaFiltros(hTipoItem.h2GruposCurso, lstGrupoCurso)
                End If
            Case 3 ' locais
                If lstLocais.ListCount = 0 Then
                    sCarregaFiltros(hTipoItem.h3Locais, lstLocais)
                End If
            Case 4 ' centro de custo
                If lstCentroCustos.ListCount = 0 Then
                    sCarregaFiltros(hTipoItem.h4CentrosCusto, lstCentroCustos)
                End If
            Case 5 ' Instrutores
                If lstInstrutores.ListCount = 0 Then
                    sCarregaFiltros(hTipoItem.h5Instrutores, lstInstrutores)
                End If
            Case 6 ' tipo de Curso
                If lstTipos.ListCount = 0 Then
                    sCarregaFiltros(hTipoItem.h6Tipo, lstTipos)
                End If
            Case 7 ' Forma de treinamento
                If lstFormasTreinamentos.ListCount = 0 Then
                    sCarregaFiltros(hTipoItem.h7FormasTreinamento, lstFormasTreinamentos)
                End If
            Case 8 ' Fornecedores
                If lstFornecedores.ListCount = 0 Then
                    sCarregaFiltros(hTipoItem.h8Fornecedores, lstFornecedores)
                End If
            Case 9 ' Agrupamento de Treinamento
                If lstAgEventos.ListCount = 0 Then
                    sCarregaFiltros(hTipoItem.h9AgTreinamentos, lstAgEventos)
                End If
        End Select
    End Sub

    Private Sub mskDtCursoF_KeyUp(ByRef KeyCode As Short, ByRef Shift As Short) Handles mskDtCursoF.KeyUp
        ' Len is taken without trimming, so the reload happens only when the end date has exactly
        ' eight characters or is blank, and only while tab 9 is selected.
        If (Len(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtCursoF)) = 8 Or Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtCursoF)) = "") And SSTabFiltros.Tab = 9 Then
            sCarregaFiltros(hTipoItem.h9AgTreinamentos, lstAgEventos)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' InitializeComponents builds the control arrays from the designer controls after the base
        ' form is constructed.
        MyBase.New()
        InitializeComponents()
    End Sub

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        cmdDesmarcaTodos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdDesmarcaTodos_008, Me.cmdDesmarcaTodos_007, Me.cmdDesmarcaTodos_006, Me.cmdDesmarcaTodos_005, Me.cmdDesmarcaTodos_004, Me.cmdDesmarcaTodos_003, Me.cmdDesmarcaTodos_002, Me.cmdDesmarcaTodos_001, Me.cmdDesmarcaTodos_000})
        cmdMarcaTodos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdMarcaTodos_008, Me.cmdMarcaTodos_007, Me.cmdMarcaTodos_006, Me.cmdMarcaTodos_005, Me.cmdMarcaTodos_004, Me.cmdMarcaTodos_003, Me.cmdMarcaTodos_002, Me.cmdMarcaTodos_001, Me.cmdMarcaTodos_000})
        cmdDesmarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdDesmarca_013, Me.cmdDesmarca_012, Me.cmdDesmarca_011, Me.cmdDesmarca_010, Me.cmdDesmarca_009, Me.cmdDesmarca_008, Me.cmdDesmarca_000, Me.cmdDesmarca_001, Me.cmdDesmarca_002, Me.cmdDesmarca_003, Me.cmdDesmarca_004, Me.cmdDesmarca_005, Me.cmdDesmarca_006, Me.cmdDesmarca_007})
        cmdMarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdMarca_013, Me.cmdMarca_012, Me.cmdMarca_011, Me.cmdMarca_010, Me.cmdMarca_009, Me.cmdMarca_008, Me.cmdMarca_000, Me.cmdMarca_001, Me.cmdMarca_002, Me.cmdMarca_003, Me.cmdMarca_004, Me.cmdMarca_005, Me.cmdMarca_006, Me.cmdMarca_007})
        opColNTrein = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opColNTrein_001, Me.opColNTrein_000, Me.opColNTrein_002, Me.opColNTrein_003, Me.opColNTrein_004, Me.opColNTrein_005, Me.opColNTrein_006, Me.opColNTrein_007, Me.opColNTrein_008, Me.opColNTrein_009, Me.opColNTrein_010, Me.opColNTrein_011, Me.opColNTrein_012})
        opVerif = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opVerif_000, Me.opVerif_001})
        OptCrit = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.OptCrit_003, Me.OptCrit_002, Me.OptCrit_001})
        ObjectIsInitializing = False
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running the base Dispose in Finally means it still executes if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
