' Maintains the header records of efficacy evaluation forms. A tree lists every form, and clicking
' one fills an edit panel with its code, name and enabled flag. Toolbar buttons include, save,
' delete or cancel. All database work goes through the shared oFARHdr object, which Form_Load must
' connect before the first tree load. lfLoading keeps programmatic field changes from marking the
' record dirty, and liModoEdicao decides whether SALVA inserts or updates.
Imports VBLibrary.VBRUN.MousePointerConstants
Imports VBLibrary.VBRUN.CheckBoxConstants
Friend Class f77AvalEficFichaHeader
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Reused for the list, the single lookup, save and delete; each operation assigns CodFicha or
    ''' the set flags before calling.
    ''' </summary>
    Private oFARHdr As New NorlaVia.o77AvalEficFichaHeader
    ''' <summary>
    ''' 0 after clearing or selecting a node, TRE00640_INC after INCLUI, and TRE00640_EDT once a
    ''' field of an existing form changes.
    ''' </summary>
    Private liModoEdicao As Int16
    ''' <summary>
    ''' True while code fills the fields, so the Click and Change handlers leave Save and Undo
    ''' alone.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Privilege indicator, set in Form_Load from T_Priv.AvalEficQst and checked before include,
    ''' save and delete.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
        ' Skipped under lfLoading, so values set by INCLUI or NodeClick do not count as user
        ' edits.
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CR2080.crtbSalvarItem, CR2080.crtbBotaoStatusEnabled)
            CRTBAR1.CR_SetBotao(CR2080.crtbDesfazer, CR2080.crtbBotaoStatusEnabled)
            ' Keeps insert mode, so a new form is still saved with Salva(1).
            If liModoEdicao <> TRE00640_INC Then
                liModoEdicao = TRE00640_EDT
            End If
        End If
    End Sub
    Private Sub chkOrdem_Click() Handles chkOrdem.Click
        ' The caption names the order now in use: unchecked gives code order (OrdemSet 0).
        If chkOrdem.Value = vbUnchecked Then
            chkOrdem.Caption = "Ordem de Código"
        Else
            chkOrdem.Caption = "Ordem Alfabética"
        End If
        ' Every toggle rebuilds the tree, including the explicit call from Form_Load.
        Call sCarregaFichas()
    End Sub
    ''' <summary>
    ''' Rebuilds TWFicha: a root node and one node per form, "code - name", tagged with the code and
    ''' ordered by code or, while chkOrdem is ticked, by name.
    ''' </summary>
    Private Sub sCarregaFichas()

        On Error GoTo TrataErro

        Dim objNode As VBLibrary.VB6Node

        MousePointer = vbHourglass

        With TWFicha
            ' Cleared first so reloads after a save or delete do not collide with existing "F"
            ' keys.
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1
            ' Key "Root" is the parent that each form node names below.
            objNode = .Nodes.Add(Nothing, 2, "Root", "Fichas de Avaliação de Eficácia", 0, 0)
            objNode.Image = 24
            objNode.Expanded = True
        End With

        ' TotalSet True asks for the whole set; OrdemSet is 0 for code order and 1 for name order.
        With oFARHdr
            .TotalSet = True
            .OrdemSet = If(chkOrdem.Value = vbUnchecked, 0, 1)
            .MontaSet()
            ' Retorno 0 means a row is current; an empty set leaves only the root node.
            Do While .Retorno = 0
                ' Relationship 4 makes the node a child of Root; code 12 named "Xyz" gets key
                ' "F12" and text "12 - Xyz".
                objNode = TWFicha.Nodes.Add("Root", 4, "F" & .CodFicha, .CodFicha & " - " & .Denominacao, 0, 0)
                ' NodeClick reads the code back from Tag.
                objNode.Tag = .CodFicha
                objNode.Image = 17
                .LeProximo()
            Loop
        End With

Sai:
        MousePointer = vbDefault
        Exit Sub

TrataErro:
        ' After the message, Resume Sai restores the mouse pointer.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição das Fichas")
        Resume Sai

    End Sub

    ''' <summary>
    ''' True enables the panel without touching its fields; False also empties them, disables Save
    ''' and Undo and resets the edit mode.
    ''' </summary>
    Private Sub sSetTela(ByVal pMode As Boolean)
        If pMode Then
            CRTBAR1.CR_SetBotao(CR2080.crtbIncluir, CR2080.crtbBotaoStatusEnabled)
        Else
            CRTBAR1.CR_SetBotao(CR2080.crtbIncluir, CR2080.crtbBotaoStatusDisabled)
        End If
        frDados.Enabled = pMode
        If Not pMode Then
            frDados.Caption = "<<não selecionado>>"
            txCodFicha.Text = ""
            txCodFicha.Enabled = False
            txDenom.Text = ""
            chkHabilitado.Value = vbUnchecked
            CRTBAR1.CR_SetBotao(CR2080.crtbSalvarItem, CR2080.crtbBotaoStatusDisabled)
            CRTBAR1.CR_SetBotao(CR2080.crtbDesfazer, CR2080.crtbBotaoStatusDisabled)
            liModoEdicao = 0
        End If
        cmdQuestoes.Enabled = pMode
    End Sub
    Private Sub cmdQuestoes_Click() Handles cmdQuestoes.Click
        ' Errors are ignored so the pointer is reset once the modal detail form closes.
        On Error Resume Next
        MousePointer = vbHourglass
        f77AvalEficFichaDetalhe.Show(1)

        MousePointer = vbDefault
    End Sub
    ''' <summary>
    ''' Wired in New, as the reaction forms' header screen: INCLUI opens a blank form, SALVA writes the
    ''' header through oFARHdr, EXCLUI deletes the selected form after a confirmation (a stronger one
    ''' when evaluations use it) and CANCELA clears the panel.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

        On Error GoTo TrataErro

        Select Case button.Key
            Case "SAI"
                ' Exit Sub skips Fim, since the form is being unloaded.
                Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Questions stay disabled for a new form until it is saved and selected in the
                ' tree.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivInclui, 0) Then Exit Sub
                lfLoading = True
                sSetTela(True)
                liModoEdicao = TRE00640_INC
                frDados.Caption = "Inclusão"
                cmdQuestoes.Enabled = False
                txCodFicha.Enabled = True
                txCodFicha.Text = ""
                txDenom.Text = ""
                chkHabilitado.Value = vbUnchecked
                lfLoading = False
                txCodFicha.SetFocus()
            Case "SALVA"
                ' Saving checks the include privilege for both inserts and updates.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivInclui, 0) Then Exit Sub
                If Trim(txCodFicha.Text) = "" Then
                    oErr.CR_Msg(13, 16, "Crítica")
                    txCodFicha.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenom.Text) = "" Then
                    oErr.CR_Msg(14, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                MousePointer = vbHourglass
                With oFARHdr
                    .CodFicha = txCodFicha.Text
                    .Denominacao = txDenom.Text
                    .Habilitado = chkHabilitado.Value
                    ' Salva gets 1 for insert and 2 for update.
                    .BuscaChave()
                    .Salva(If(liModoEdicao = TRE00640_INC, 1, 2))
                    ' Values above 2 are shown as message numbers; 1 or 2 leave the panel as it
                    ' is.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Crítica")
                    ElseIf .Retorno = 0 Then
                        oAudit.CR_Registra("Avaliação de Eficácia/Cabeçalho/" & If(liModoEdicao = TRE00640_INC, "Inclui", "Edita") & "/Ficha: " & txCodFicha.Text)
                        sSetTela(False)
                        sCarregaFichas()
                    End If
                End With
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivExclui, 0) Then Exit Sub
                With oFARHdr
                    .CodFicha = txCodFicha.Text
                    ' 1 asks a stronger question, -1 cancels silently, and any other value asks
                    ' the standard confirmation.
                    Select Case .TemFichaAssociada()
                        Case 1
                            If MsgBox6("Esta Ficha possui avaliações registradas! Exclui assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then GoTo Fim
                        Case -1
                            GoTo Fim
                        Case Else
                            If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then GoTo Fim
                    End Select
                    MousePointer = vbHourglass
                    .Exclui()
                    ' A nonzero Retorno leaves the panel and tree unchanged.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Avaliação de Eficácia/Cabeçalho/Exclusão/Ficha: " & txCodFicha.Text)
                        sSetTela(False)
                        sCarregaFichas()
                    End If
                End With
            Case "CANCELA"
                sSetTela(False)
        End Select

' Every path that reaches here, including a refused confirmation, restores the pointer.
Fim:
        MousePointer = vbDefault
        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim

    End Sub
    Private Sub Form_Load() Handles Me.Load
        setaHelpContextID(Me)
        Icon = FMDI.Icon
        Top = 45
        Left = 45
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        lsUsrPrivInd = T_Priv.AvalEficQst
        ' The connection must be set before the tree load that chkOrdem_Click triggers.
        With oFARHdr
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        ' Starts in name order, and the explicit call performs the first load.
        chkOrdem.Value = vbChecked
        chkOrdem_Click()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next

    End Sub

    Private Sub TWFicha_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWFicha.NodeClick
        ' The root node clears the panel and the shared S_edl values.
        If Node.Parent Is Nothing Then
            sSetTela(False)
            S_edlCodFicha = ""
            S_edlDenomFicha = ""
        Else
            ' Raised so filling the fields below does not enable Save or Undo.
            lfLoading = True
            liModoEdicao = 0
            CRTBAR1.CR_SetBotao(CR2080.crtbSalvarItem, CR2080.crtbBotaoStatusDisabled)
            CRTBAR1.CR_SetBotao(CR2080.crtbDesfazer, CR2080.crtbBotaoStatusDisabled)

            S_edlCodFicha = Node.Tag
            txCodFicha.Text = S_edlCodFicha
            txCodFicha.Enabled = False

            ' The name is the text after the first hyphen: "12 - Xyz" gives "Xyz".
            S_edlDenomFicha = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))
            txDenom.Text = S_edlDenomFicha

            With oFARHdr
                .CodFicha = txCodFicha.Text
                ' TotalSet False reads one form by CodFicha; if the read fails, the checkbox is
                ' unticked.
                .TotalSet = False
                Call .MontaSet()
                If .Retorno = RET_SEMERRO Then
                    chkHabilitado.Value = .Habilitado
                Else
                    chkHabilitado.Value = 0
                End If
            End With
            ' Called after filling, since True keeps the field values.
            sSetTela(True)
            frDados.Caption = "Edita"
            lfLoading = False
        End If

    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CR2080.crtbSalvarItem, CR2080.crtbBotaoStatusEnabled)
            CRTBAR1.CR_SetBotao(CR2080.crtbDesfazer, CR2080.crtbBotaoStatusEnabled)
            ' As in chkHabilitado_Click, insert mode is kept for unsaved new forms.
            If liModoEdicao <> TRE00640_INC Then
                liModoEdicao = TRE00640_EDT
            End If
        End If
    End Sub

End Class
