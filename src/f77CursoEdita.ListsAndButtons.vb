' Form code that fills the course editor's lists and prerequisite tree from shared data objects
' and handles several of its clicks. Each loader sets the company and key fields on a data object,
' calls MontaSet, then reads rows while Retorno is 0, moving on with LeProximo. Errors go to
' oErr.CR_TrataErros, whose result 5 resumes at the next statement; other results jump to cleanup
' that restores the mouse pointer. Edit clicks call CR_SetBarra("00011") only while lfLoading is
' False, and the delete buttons check a privilege and ask for confirmation before calling Exclui
' and reloading.
Option Strict Off
Option Explicit On

Imports VBLibrary

Imports CRResMgr80.CRProperty
Imports CRToolBar80.CRTBAR
Imports CRCalUnv80.CRCalUnvProperty
Imports CRSegMgr80.CRSegMgr
Imports CRSelMat80.CRSelMat

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f77CursoEdita
    Inherits VBLibrary.VB6Form

    Dim Requerido As Boolean
    Dim lfCancela As Short
    Dim lfModoEdicao As Short
    Dim liTipo As Short
    Dim bExisteValidade As Boolean

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
#End Region

    ''' <summary>
    ''' Fills lstCargos with the enabled positions of P_EmpCargo as "code - name", in name order
    ''' while chkOrdem is ticked and in code order otherwise.
    ''' </summary>
    Private Sub sMostraCargos()
        On Error GoTo Trata_Erro

        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        lstCargos.Clear()

        With oCargo
            .CodEmpresa = P_EmpCargo
            ' OrdemSet is True only when chkOrdem is unticked, and chkOrdem_Click calls this
            ' method, so each click rebuilds the list in the other order.
            .OrdemSet = (chkOrdem.Value = VBRUN.CheckBoxConstants.vbUnchecked)
            .MontaSet()
            ' The loop ends on the first nonzero Retorno; if MontaSet finds no rows, the list
            ' stays empty.
            While .Retorno = 0
                lstCargos.AddItem(.CodCargo & " - " & .Denominacao, -1)
                .LeProximo()
            End While
        End With

Trata_Fim:
        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' Result 5 resumes after the failing statement, so the loop can keep going. Any other
        ' result skips to Trata_Fim so the hourglass is never left on.
        Select Case oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Exibição dos Cargos")
            Case 5
                Resume Next
            Case Else
                Resume Trata_Fim
        End Select

    End Sub
    Private Sub sMostraCursos()
        On Error GoTo Trata_Erro

        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        lstCursos.Clear()

        With oTrnCrg
            .CodEmpresa = P_EmpCargo
            ' The filter uses the form-level lsCodCargo, so it must already hold the chosen
            ' position when this runs.
            .CodCargo = lsCodCargo
            .TotalSet = True
            .MontaSet()
            While .Retorno = 0
                lstCursos.AddItem(.CodCurso & " - " & .TituloCurso, -1)
                .LeProximo()
            End While
        End With

Trata_Fim:

        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:

        Select Case oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Exibição dos Cursos")
            Case 5
                Resume Next
            Case Else
                Resume Trata_Fim
        End Select

    End Sub
    Private Sub sMostraHabilidades()
        On Error GoTo Trata_Erro

        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        lstHabil.Clear()

        With oHabil
            .CodEmpresa = P_EmpCargo
            .CodCargo = lsCodCargo
            .TotalSet = True
            .MontaSet()
            While .Retorno = 0
                lstHabil.AddItem(.CodHabilConhecimento & " - " & .Denominacao, -1)
                .LeProximo()
            End While
        End With

Trata_Fim:
        VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Select Case oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Exibição das Habil./Conhecimentos")
            Case 5
                Resume Next
            Case Else
                Resume Trata_Fim
        End Select

    End Sub
    Private Sub sCarregaPreReq()
        Dim Nv1 As VB6Node
        On Error GoTo Trata_Erro

        Dim bRet As Short
        Dim sPaiItemArvore As String = ""

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With TWPreReq
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1
            ' The key "Root" is the parent for every required-course row added below.
            Nv1 = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Pré-requisitos", 0, 0)
            Nv1.Image = 7
            Nv1.Expanded = True
        End With

        With oPreReq
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = Me.txCdCurso.Text
            .OrdemSet = 0
            .TotalSet = True
            .MontaSet()

            While .Retorno = 0
                ' Ordem 0 rows add a required course under Root with key "R" plus its code. Other
                ' rows add an alternative under that key. For example, a row for required 12 with
                ' Ordem 0 gives node R12, and a later row for required 12 with alternative 15
                ' gives A15 under R12. A missing parent key or a repeated key makes Nodes.Add
                ' raise an error, which goes to the handler.
                If .Ordem = 0 Then
                    sPaiItemArvore = "Root"
                    Nv1 = TWPreReq.Nodes.Add(sPaiItemArvore, MSComctlLib.TreeRelationshipConstants.tvwChild, "R" & .CodCursoRequerido, .CodCursoRequerido & " - " & .TituloCursoR, 0, 0)
                    Nv1.Tag = .CodCursoRequerido
                    Nv1.Image = 19
                Else
                    sPaiItemArvore = "R" & .CodCursoRequerido
                    Nv1 = TWPreReq.Nodes.Add(sPaiItemArvore, MSComctlLib.TreeRelationshipConstants.tvwChild, "A" & .CodCursoAlternativo, .CodCursoAlternativo & " - " & .TituloCursoA, 0, 0)
                    Nv1.Tag = .CodCursoAlternativo
                    Nv1.Image = 20
                End If
                Nv1.Expanded = True
                .LeProximo()
            End While
        End With

        ' Nodes is 1-based and item 1 is Root, so item 2 is the first prerequisite. It is selected
        ' only when at least one prerequisite exists.
        If TWPreReq.Nodes.Count > 1 Then
            TWPreReq.SelectedItem = TWPreReq.Nodes.Item(2)
        End If
        TWPreReq.SetFocus()

Trata_Fim:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' Unlike the other loaders, a result other than 5 resets the pointer and leaves the sub
        ' without resuming.
        bRet = oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Exibição da Tela")
        Select Case bRet
            Case 5
                Resume Next
            Case Else
                MousePointer = VBRUN.MousePointerConstants.vbDefault
        End Select
    End Sub

    Private Sub cbTreinamento_Click() Handles cbTreinamento.Click
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub chkDesabilitado_Click() Handles chkDesabilitado.Click
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub chkExigido_Click() Handles chkExigido.Click
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub chkOrdem_Click() Handles chkOrdem.Click
        sMostraCargos()
    End Sub

    Private Sub cmdDisciplinas_Click() Handles cmdDisciplinas.Click
        ' Setting lfLoading to True keeps the edit clicks from calling CR_SetBarra while the modal
        ' dialog and the reload run. It is set again after Show returns, and cleared only at the
        ' end.
        lfLoading = True
        f76CursoDisciplina.Show(1, Nothing)
        lfLoading = True
        Dim dQH As Double
        ' The hours are read before reloading the total from BuscaCargaHoraria. If the value was
        ' 40 and the reload gives 44.00, the values differ and the toolbar is set; if both are 40,
        ' nothing changes.
        dQH = Val(txQH.Text)
        txQH.Text = VB6Methods.Format6(oCrs.BuscaCargaHoraria(CR77Lib.P_EmpCurso, txCdCurso.Text), "#,##0.00", 0, 0)

        If dQH <> Val(txQH.Text) Then
            CRTBAR1.CR_SetBarra("00011")
        End If
        lfLoading = False 'booleana que indica se está fazendo carga
    End Sub

    Private Sub cmdExcHab_Click() Handles cmdExcHab.Click
        ' CR_f76ChecaUsrPriv must return True before the confirmation prompt is even shown.
        If CR_f76ChecaUsrPriv(T_Priv.CadCurso, 3, 0) Then
            If oErr.CR_Msg(12, 292, "Confirmação") = MsgBoxResult.Yes Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oCrsHab
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCdCurso.Text
                    ' lsCodHabil must hold the skill selected by the user before this click.
                    .CodHabilidade = lsCodHabil
                    .Exclui()
                    ' The skill list is reloaded only when the delete returns 0.
                    If .Retorno = 0 Then
                        sCarregaHabilids()
                    End If
                End With
                ' The button is disabled whether or not the delete succeeded, so the user must
                ' select a skill again before the next delete.
                cmdExcHab.Enabled = False
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            End If
        End If
    End Sub

    Private Sub cmdExclui_Click() Handles cmdExclui.Click
        If CR_f76ChecaUsrPriv(T_Priv.CadCurso, 3, 0) Then
            If oErr.CR_Msg(12, 292, "Confirmação") = MsgBoxResult.Yes Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oPreReq
                    .CodEmpresa = CR77Lib.P_EmpCurso
                    .CodCurso = txCdCurso.Text
                    ' The required course comes from lblCursoR and the alternative from
                    ' txPRCodCurso, so both must reflect the current tree selection.
                    .CodCursoRequerido = lblCursoR.Caption
                    .CodCursoAlternativo = Me.txPRCodCurso.Text
                    .Exclui()
                    ' The tree is rebuilt only on success, and sCarregaPreReq then selects the
                    ' first prerequisite again.
                    If .Retorno = 0 Then
                        sCarregaPreReq()
                    End If
                End With
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            End If
        End If
    End Sub
End Class
