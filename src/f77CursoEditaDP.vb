' Partial form class that fills three list boxes and a tree view from data-access objects, all in
' one pattern: set filter properties on the object, call MontaSet, then read rows while Retorno is
' 0 and advance with LeProximo. The position list filters on P_EmpCargo alone, while the course
' and skill lists also filter on lsCodCargo, so that field must be set before those two loaders
' run. The prerequisite tree is keyed by the course code in txCdCurso.Text. Each loader shows an
' hourglass while working and sends failures to oErr.CR_TrataErros, whose result chooses between
' resuming and cleaning up.
Imports System.Runtime.InteropServices

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f77CursoEditaDP
    Inherits VBLibrary.VB6Form

    Private Requerido As Boolean
    Private lfCancela, lfModoEdicao, lfModoEdPR, liTipo As Short
    ''' <summary>
    ''' Read by cbTreinamento_Click, which does nothing while this is True.
    ''' </summary>
    Private lfLoading As Boolean
    Private oCrs As o76TrnCursos
    Private oPreReq As oCursoPreReq
    Private oCrsHab As oCursoHabilidad
    Private lsCodHabil, sNomeFator, sNomeGrupo As String
    Private IdGrauZero As Boolean
    Private bExisteValidade As Boolean
    Private oTrnCrg As o76TreinDoCargo
    Private oCargo As o76CadCargos
    Private oHabil As o76HabilPorCargo
    ''' <summary>
    ''' Position code that sMostraCursos and sMostraHabilidades pass as their filter.
    ''' </summary>
    Private lsCodCargo As String

    Private oCursoExterno As o77TRNCursoExterno
    Private oCursoExtPortFolio As o77TRNPortfolio

    Private components As System.ComponentModel.IContainer
    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optEstrutura As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opTpTreiCap As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opModTreiCap As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optCond As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

        ''' <summary>
        ''' Fills lstCargos with the enabled positions of P_EmpCargo as "code - name", in name
        ''' order while chkOrdem is ticked and in code order otherwise.
        ''' </summary>
        Private Sub sMostraCargos()
            On Error GoTo Trata_Erro

            Dim nStatus As Short

            ' The hourglass is set on the global screen object, so both the normal and the error
            ' path end at Trata_Fim to restore vbDefault.
            VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            ' Clearing first makes each call rebuild the list instead of appending to earlier
            ' results.
            Me.lstCargos.Clear()

            With oCargo
                .CodEmpresa = P_EmpCargo
                .OrdemSet = (chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked)
                .MontaSet()
                ' A Retorno of 0 means the object holds a current row, so an empty set ends the
                ' loop at once and leaves the list empty. Each row shows as code, " - ", name:
                ' code 12 with name Test gives "12 - Test".
                Do While .Retorno = 0
                    Me.lstCargos.AddItem(.CodCargo & " - " & .Denominacao, -1)
                    .LeProximo()
                Loop
            End With
Trata_Fim:
            VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub

Trata_Erro:
            ' A result of 5 resumes at the statement after the one that failed, so the remaining
            ' statements still run; any other result goes to Trata_Fim to restore the pointer and
            ' leave.
            nStatus = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição dos Cargos")
            If nStatus = 5 Then
                Resume Next
            End If
            Resume Trata_Fim
        End Sub

        Private Sub sMostraCursos()
            On Error GoTo Trata_Erro

            Dim nStatus As Short

            VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            Me.lstCursos.Clear()

            With oTrnCrg
                .CodEmpresa = P_EmpCargo
                .CodCargo = lsCodCargo
                .TotalSet = True
                .MontaSet()

                Do While .Retorno = 0
                    ' Same row pattern as the position list, but scoped to lsCodCargo so only that
                    ' position's courses appear.
                    Me.lstCursos.AddItem(.CodCurso & " - " & .TituloCurso, -1)
                    .LeProximo()
                Loop
            End With
Trata_Fim:
            VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub

Trata_Erro:
            nStatus = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição dos Cursos")
            If nStatus = 5 Then
                Resume Next
            End If
            Resume Trata_Fim
        End Sub

        Private Sub sMostraHabilidades()
            On Error GoTo Trata_Erro

            Dim nStatus As Short

            VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            Me.lstHabil.Clear()

            With oHabil
                .CodEmpresa = P_EmpCargo
                .CodCargo = lsCodCargo
                .TotalSet = True
                .MontaSet()

                Do While .Retorno = 0
                    Me.lstHabil.AddItem(.CodHabilConhecimento & " - " & .Denominacao, -1)
                    .LeProximo()
                Loop
            End With
Trata_Fim:
            VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub

Trata_Erro:
            nStatus = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição das Habil./Conhecimentos")
            If nStatus = 5 Then
                Resume Next
            End If
            Resume Trata_Fim
        End Sub

        Private Sub sCarregaPreReq()
            On Error GoTo Trata_Erro

            Dim nValorNo As VBLibrary.VB6Node
            Dim nStatus As Short
            Dim sPai As String = ""

            ' Unlike the list loaders, this changes the form's own pointer, and with no Trata_Fim
            ' the error path resets the pointer itself before ending.
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            With Me.TWPreReq
                .Nodes.Clear()
                .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusText
                .Indentation = 2
                .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
                .ImageList = MDITrein.ImageList1

                ' Every Ordem 0 row attaches to the "Root" key; tree keys must be unique, which is
                ' why required and alternative courses get distinct "R" and "A" prefixes.
                nValorNo = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Pré-requisitos", 0, 0)
                nValorNo.Image = 7
                nValorNo.Expanded = True
            End With

            With oPreReq
                .CodEmpresa = P_EmpCurso
                .CodCurso = Me.txCdCurso.Text
                .OrdemSet = 0
                .TotalSet = True
                .MontaSet()

                Do While .Retorno = 0
                    ' Ordem 0 rows are required courses placed under Root; other rows are
                    ' alternatives attached under the node keyed "R" plus their CodCursoRequerido,
                    ' so that node must come from an earlier row or Nodes.Add raises an error
                    ' handled by Trata_Erro. For example, required course 10 becomes "R10", and
                    ' alternative 15 for it becomes "A15" under "R10".
                    If .Ordem = 0 Then
                        sPai = "Root"
                        nValorNo = Me.TWPreReq.Nodes.Add(sPai, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "R" & .CodCursoRequerido, .CodCursoRequerido & " - " & .TituloCursoR, 0, 0)
                        nValorNo.Tag = .CodCursoRequerido
                        nValorNo.Image = 19
                    Else
                        sPai = "R" & .CodCursoRequerido
                        nValorNo = Me.TWPreReq.Nodes.Add(sPai, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "A" & .CodCursoAlternativo, .CodCursoAlternativo & " - " & .TituloCursoA, 0, 0)
                        nValorNo.Tag = .CodCursoAlternativo
                        nValorNo.Image = 20
                    End If
                    nValorNo.Expanded = True
                    .LeProximo()
                Loop
            End With

            ' Node 1 is Root, so a count above 1 means at least one prerequisite was added, and
            ' Nodes(2) is the first of them.
            If Me.TWPreReq.Nodes.Count > 1 Then
                Me.TWPreReq.SelectedItem = Me.TWPreReq.Nodes(2)
            End If
            Me.TWPreReq.SetFocus()

            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub

Trata_Erro:
            nStatus = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            If nStatus = 5 Then
                Resume Next
            End If
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End Sub

        ''' <summary>
        ''' Outside loading, each click passes "00011" to CRTBAR1.CR_SetBarra; while lfLoading is
        ''' True, clicks raised as controls are filled leave the toolbar unchanged.
        ''' </summary>
        Private Sub cbTreinamento_Click() Handles cbTreinamento.Click
            If Not Me.lfLoading Then _
                Me.CRTBAR1.CR_SetBarra("00011")
        End Sub
    End Class
