' Maintains the dated history notes of the training plan identified by the shared T_TRN values
' (plan code, version, revision) for company CR77Lib.P_EmpCurso. Form_Load sets up the oPlnCapHist
' data object and the status bar, and when T_pcpModoHist is 0 it calls sCarregaDatas to fill the
' TVDatas tree with one child node per stored date and time. Clicking a node reads that entry into
' the edit frame. On the toolbar, INCLUI starts a new entry stamped with the current date and
' time, SALVA validates and writes it through oPlnCapHist and then reloads the tree, and CANCELA
' clears the fields. The lfLoading flag is raised while code fills the fields, so
' txHistorico_Change enables saving only for user typing.
Option Strict Off
Option Explicit On

Friend Class fPlanoCapHistorico
    Inherits VBLibrary.VB6Form

    ''================================================================================================
    '' Declarações
    ''------------------------------------------------------------------------------------------------

	Private oPlnCapHist As New oPlnCapacHistorico
    ''' <summary>
    ''' True while code, not the user, fills the edit fields; txHistorico_Change ignores changes
    ''' while it is set, so loading or clearing a record never activates the Salva button.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Passed to oPlnCapHist.Salva; INCLUI sets it to 1, and Form_Load and a save returning 0 set
    ''' it back to 0.
    ''' </summary>
    Private lfModoEdicao As Short
    ''================================================================================================

    Private Sub sCarregaDatas()

        ' Rebuilds the tree from scratch: it clears the edit fields, adds a single Root node, then
        ' walks the history records of the current plan version and revision, adding one child per
        ' record and selecting the first child if any exist.
        Dim N As VBLibrary.VB6Node
        Dim Codigo As Short
        Dim lCodigo As String

        ' Errors go to TrataErro, where a code of 5 from CR_TrataErros resumes at the next
        ' statement; any other code ends the load with the pointer restored.
        On Error GoTo TrataErro

        lCodigo = ""
        Me.MousePointer = 11

        Call sLimpaTela()

        With Me.txeDtHistorico
            .Enabled = False
        End With

        ''--------------------------------------------------------------------------------------------
        '' TVDatas
        ''--------------------------------------------------------------------------------------------
        Me.TVDatas.Nodes.Clear()
        With Me.TVDatas
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = My.Forms.MDITrein.ImageList1

            ' Root is the only top-level node; TVDatas_NodeClick treats a node without a Parent as
            ' this root and just clears the fields.
            N = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Datas Arquivadas", 0, 0)
            N.Image = 10
            N.Expanded = True

        End With

        ''--------------------------------------------------------------------------------------------
        '' Carga Treeview com datas arquivadas
        ''--------------------------------------------------------------------------------------------
        With oPlnCapHist

            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
            .Versao = T_TRN.T_pcpVersao
            .Revisao = T_TRN.T_pcpRevisao

            ' With TotalSet True, MontaSet opens the whole set for the key assigned above, and the
            ' loop adds nodes and calls LeProximo for as long as Retorno stays 0.
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' The key joins the date and time behind an "H" prefix, so entries on the same
                ' date at different times get distinct nodes. The label is the dd/mm/yyyy date,
                ' then " - ", then the time, and TVDatas_NodeClick later splits it at that hyphen.
                lCodigo = "H" & .DataAlteracao & .HoraAlteracao
                N = TVDatas.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, lCodigo, VBLibrary.VB6Methods.Format6(.DataAlteracao, "dd/mm/yyyy", 0, 0) & " - " & .HoraAlteracao, 0, 0)
                ' Tag keeps the raw DataAlteracao value so the node click can query with it
                ' instead of re-parsing the formatted label.
                N.Tag = .DataAlteracao
                N.Image = 17
                N.Expanded = True
                .LeProximo()
            Loop
            ' Index 1 is Root, so a count above 1 means at least one history node exists, and
            ' index 2 is the first one added.
            If Me.TVDatas.Nodes.Count > 1 Then
                With Me.TVDatas
                    .SelectedItem = .Nodes.Item(2)
                End With
            End If

            Me.TVDatas.SetFocus()

        End With

        '' --------------------------------------------------------------------------------------------
        Me.MousePointer = 0
        Exit Sub
        '' --------------------------------------------------------------------------------------------

TrataErro:
        Codigo = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If Codigo = 5 Then
            Resume Next
        End If
        Me.MousePointer = 0

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        Dim Codigo As Short
        Dim Param1 As Short
        Dim Param2 As Short
        Dim Param3 As String

        On Error GoTo TrataErro

        With CRTBAR1
            Select Case button.Key
                ''-----------------------------------------------------------------------------------
                '' SAIR
                ''-----------------------------------------------------------------------------------
                Case "SAI"
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                Case "INCLUI"
                    Call sLimpaTela()
                    With Me.frEdicao
                        .Enabled = True
                    End With
                    With Me.txeDtHistorico
                        .Enabled = True
                        .Text = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                    End With
                    With Me.txHora
                        .Text = VBLibrary.VB6Methods.Format6(TimeOfDay, "hh:mm:ss", 0, 0)
                    End With

                    Me.txeDtHistorico.SetFocus()
                    lfModoEdicao = 1

                    .CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCANCELA, CRToolBar80.crEnumTBBotaoStatus.TBATIVO)
                ''-----------------------------------------------------------------------------------
                '' SALVAR
                ''-----------------------------------------------------------------------------------
                Case "SALVA"

                    ' Validation runs before any database call. An invalid date or a blank note
                    ' shows a message, moves focus to that field and exits with the toolbar left
                    ' as it was.
                    If Not CR77Lib.oLib.CR_fIsDate(Me.txeDtHistorico.Text) Then
                        Param1 = vbCritical
                        Param2 = 22
                        Param3 = "Crítica"
                        CR77Lib.oErr.CR_Msg(Param2, Param1, Param3)

                        Me.txeDtHistorico.SetFocus()
                        Exit Sub
                    End If

                    If Trim(Me.txHistorico.Text) = "" Then
                        Param1 = vbCritical
                        Param2 = 24
                        Param3 = "Crítica"
                        CR77Lib.oErr.CR_Msg(Param2, Param1, Param3)

                        Me.txHistorico.SetFocus()
                        Exit Sub
                    End If

                    Me.MousePointer = 11

                    With oPlnCapHist

                        .CodEmpresa = CR77Lib.P_EmpCurso
                        .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
                        .Versao = T_TRN.T_pcpVersao
                        .Revisao = T_TRN.T_pcpRevisao
                        .DataAlteracao = Me.txeDtHistorico.Text
                        .HoraAlteracao = Me.txHora.Text
                        .Historico = Me.txHistorico.Text

                        ' BuscaChave runs on the key just assigned before Salva, which receives
                        ' lfModoEdicao (1 after INCLUI).
                        Codigo = .BuscaChave()
                        Call .Salva(lfModoEdicao)

                        ' A Retorno above 2 is shown as a message code, and the time is refreshed
                        ' so a retry gets a new timestamp. A Retorno of 0 writes an audit line,
                        ' reloads the tree, sets T_TRN.T_Retorno to report a saved change and
                        ' leaves edit mode. Values 1 and 2 take neither branch.
                        If .Retorno > 2 Then
                            Param1 = vbCritical
                            Param2 = .Retorno
                            Param3 = "Salva"
                            CR77Lib.oErr.CR_Msg(Param2, Param1, Param3)
                            Me.txHora.Text = VBLibrary.VB6Methods.Format6(TimeOfDay, "hh:mm:ss", 0, 0)
                        ElseIf .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Plano de Capac./Hist. do Plano:" & T_TRN.T_pcpCodPlano & "-" & T_TRN.T_pcpVersao & "." & T_TRN.T_pcpRevisao & "/Alt. Histórico")

                            Call sCarregaDatas()

                            T_TRN.T_Retorno = True

                            lfModoEdicao = 0
                        End If
                    End With

                    ' Runs after a save attempt that passed validation, so the fields are
                    ' cleared and the toolbar reset, unless Salva returned a code above 2: then
                    ' the typed note stays for a retry under the refreshed time.
                    If oPlnCapHist.Retorno <= 2 Then
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBCANCELA)
                    End If
                Case "EXCLUI"
                ''-----------------------------------------------------------------------------------
                '' CANCELA
                ''-----------------------------------------------------------------------------------
                Case "CANCELA"
                    ' Leaves only Incluir active, which is also the end state of a save that
                    ' reaches this branch through CR_ClicaBotao.
                    Call sLimpaTela()
                    With CRTBAR1
                        .CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBEXCLUI, CRToolBar80.crEnumTBBotaoStatus.TBINATIVO)
                        .CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBSALVA, CRToolBar80.crEnumTBBotaoStatus.TBINATIVO)
                        .CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCANCELA, CRToolBar80.crEnumTBBotaoStatus.TBINATIVO)
                        .CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBALTERA, CRToolBar80.crEnumTBBotaoStatus.TBINATIVO)
                        .CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBINCLUI, CRToolBar80.crEnumTBBotaoStatus.TBATIVO)
                    End With
                Case Else
            End Select
        End With

Saida:
        Me.MousePointer = 0
        Exit Sub
TrataErro:
        Codigo = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida

    End Sub
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        ' Centres the form on the MDI frame. For example, a frame 9000 high and a form 5000 high
        ' give Top = (9000 - 5000) / 2 = 2000; Left works the same way with widths.
        Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon
        Me.Top = (CType(CR77LibView.FMDI, VBLibrary.VB6Form).Height - Me.Height) / 2
        Me.Left = (CType(CR77LibView.FMDI, VBLibrary.VB6Form).Width - Me.Width) / 2

        With Me.CRTBAR1
            .CR_MostraTitulo(CBool(CR77LibLogin.HSIS.MostraTituloTBar))
            .CR_SetBarra("220222")
        End With

        oPlnCapHist.BD = CR77LibLogin.HSIS.BDConexao
        oPlnCapHist.TipoBanco = CR77LibLogin.HSIS.BDClasse

        ' The form width is divided by 15 and reduced by 1, so a width of 8925 gives 595 - 1 =
        ' 594.
        Me.stBar_Control.Width = CInt(Me.Width / 15 - 1)

        With Me.stBar
            .Panels.Item(1).Text = T_TRN.T_pcpCodPlano
            ' The "0#" format pads the revision to two digits, so version 3 with revision 5 shows
            ' as 3.05.
            .Panels.Item(2).Text = T_TRN.T_pcpVersao & "." & VBLibrary.VB6Methods.Format6(T_TRN.T_pcpRevisao, "0#", 0, 0)
            .Panels.Item(3).Text = T_TRN.T_pcpDenomPlano

            ' Status 1 shows the plan as FECHADO and disables Incluir. txHistorico_Change tests
            ' the same status before enabling Salva, so a closed plan's notes can be viewed but
            ' not saved through these paths.
            If T_TRN.T_pcpStatus = 1 Then
                .Panels.Item(4).Text = "FECHADO"
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBINCLUI, CRToolBar80.crEnumTBBotaoStatus.TBINATIVO)
            Else
                .Panels.Item(4).Text = "ABERTO"
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBINCLUI, CRToolBar80.crEnumTBBotaoStatus.TBATIVO)
            End If

        End With

        oPlnCapHist.TipoBanco = CR77LibLogin.HSIS.BDClasse

        ' Cleared on every load, so the flag reflects only saves made while this form is open.
        T_TRN.T_Retorno = False

        ' The tree is filled only when T_pcpModoHist is 0; otherwise the form opens with no dates
        ' loaded.
        If T_TRN.T_pcpModoHist = 0 Then
            Call sCarregaDatas()
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCANCELA, CRToolBar80.crEnumTBBotaoStatus.TBINATIVO)
            frEdicao.Enabled = False
            lfModoEdicao = 0
        End If

    End Sub
    ''' <summary>
    ''' True shows the date tree and widens the form to 8925, with the edit frame to its right at
    ''' 2940. False hides the tree, narrows the form to 6105 and moves the frame to 120.
    ''' </summary>
    Private Sub sSetTela(ByVal pModo As Boolean)

        Me.TVDatas.Visible = pModo

        If pModo Then
            Me.Width = 8925
            Me.frEdicao.Left = 2940
        Else
            Me.Width = 6105
            Me.frEdicao.Left = 120
        End If

    End Sub
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' An active Salva button means the note was typed after the last load or save. Answering
        ' yes cancels the close and triggers the save; answering no lets the form close with
        ' T_TRN.T_Retorno set to False.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.TBSALVA) Then

            If CR77Lib.oErr.CR_Msg(1, vbYesNo + vbQuestion, "Saída") = vbYes Then
                Cancel = True
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBSALVA)
            Else
                T_TRN.T_Retorno = False
            End If
        End If

    End Sub
    Private Sub sLimpaTela()

        ' Raised for the whole method so that emptying txHistorico does not make
        ' txHistorico_Change enable Salva.
        Me.lfLoading = True

        With Me.frEdicao
            .Enabled = False
        End With
        With Me.txeDtHistorico
            ' The mask is removed before an empty Text is assigned, since an empty value does not
            ' fit the ##/##/#### pattern. txeDtHistorico_GotFocus puts the mask back when the
            ' field is entered.
            .Mask = ""
            .Text = ""
        End With
        With Me.txHora
            .Text = ""
        End With
        With Me.txHistorico
            .Text = ""
        End With

        Me.lfLoading = False

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Keeps the unload going even if releasing the data object raises an error.
        On Error Resume Next

        Me.MousePointer = 11
        oPlnCapHist = Nothing
        Me.MousePointer = 0

    End Sub


    Private Sub TVDatas_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVDatas.NodeClick

        ' lfLoading is raised before the Parent test; on the root branch, sLimpaTela lowers it
        ' again before the exit.
        Me.lfLoading = True

        If Node.Parent Is Nothing Then
            Call sLimpaTela()
            Exit Sub
        End If

        With Me.frEdicao
            .Enabled = True
        End With

        With oPlnCapHist

            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano

            .DataAlteracao = Node.Tag
            ' In the label, the dd/mm/yyyy date puts the first hyphen at position 12. Mid from
            ' position 13 gives " hh:mm:ss", and Trim leaves just the time, matching how the node
            ' was built.
            .HoraAlteracao = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))

            ' With TotalSet False, the result of MontaSet is read only once. The fields are filled
            ' only when Retorno is 0; otherwise they keep whatever they held before.
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                Me.txeDtHistorico.Mask = ""
                Me.txeDtHistorico.Text = VBLibrary.VB6Methods.Format6(.DataAlteracao, "dd/mm/yyyy", 0, 0)
                Me.txHora.Text = .HoraAlteracao
                Me.txHistorico.Text = .Historico
            End If

        End With

        Me.lfLoading = False

    End Sub

    Private Sub txeDtHistorico_GotFocus() Handles txeDtHistorico.GotFocus
        ' The input mask is applied only while the user edits; code that writes the field clears
        ' it first.
        Me.txeDtHistorico.Mask = "##/##/####"
    End Sub
    Private Sub txHistorico_Change() Handles txHistorico.Change
        ' Only a user edit (lfLoading False) on a plan whose status is not 1 enables Salva, and
        ' Form_QueryUnload treats that active button as unsaved work.
        If Not Me.lfLoading Then
            If T_TRN.T_pcpStatus <> 1 Then
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBSALVA, CRToolBar80.crEnumTBBotaoStatus.TBATIVO)
            End If
        End If
    End Sub
End Class
