' Maintains the header records of reaction evaluation forms: a tree lists every form, and the
' toolbar drives include, save, delete and cancel through the single oFARHdr object. Clicking a
' tree node copies its code and name into the text boxes and into the shared T_TRN fields. Typing
' in the name then arms save and cancel. liModoEdicao tracks the state: 0 for nothing pending, 1
' for include, 2 for edit. lfLoading keeps programmatic text fills from counting as edits.
' Form_Load must give oFARHdr its connection before the first tree load.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class fARFichaHeader
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Shared by the tree load, save and delete. Loading the tree leaves its CodFicha and
    ''' Denominacao on the last record read, so save and delete copy the text boxes into it before
    ''' acting.
    ''' </summary>
    Private oFARHdr As oARFichaHeader = New oARFichaHeader
    ''' <summary>
    ''' Set to 1 by INCLUI and to 2 by a user edit of txDenom. It is passed to Salva, and
    ''' sSetTela(False) resets it to 0.
    ''' </summary>
    Private liModoEdicao As Short
    Private lfLoading As Boolean
    ''' <summary>
    ''' Filled in Form_Load and passed to every privilege check on the toolbar.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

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

    ''' <summary>
    ''' The caption names the order that is now in effect. Unchecked gives order 0 with "Ordem de
    ''' Código", and checked gives order 1.
    ''' </summary>
    Private Sub chkOrdem_Click() Handles chkOrdem.Click

        If chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
            chkOrdem.Caption = "Ordem de Código"
        Else
            chkOrdem.Caption = "Ordem Alfabética"
        End If

        sCarregaFichas()

    End Sub
    ''' <summary>
    ''' Rebuilds TWFicha: a root node and one node per form, "code - name", tagged with the code and
    ''' ordered by code or, while chkOrdem is ticked, by name.
    ''' </summary>
    Private Sub sCarregaFichas()

        ' Any failure is reported once, then jumps to Sai so the hourglass is always restored.
        On Error GoTo TrataErro

        Dim objNode As VBLibrary.VB6Node

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With TWFicha
            ' Clearing first means each reload starts from an empty tree, so the "Root" key and
            ' the "F" keys are not added twice.
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1
            ' Relationship 2 adds a top-level node; the children below use 4 (tvwChild) relative
            ' to the "Root" key.
            objNode = .Nodes.Add(Nothing, 2, "Root", "Fichas de Avaliação de Reação", 0, 0)
            objNode.Image = 24
            objNode.Expanded = True
        End With

        With oFARHdr
            .TotalSet = True
            .OrdemSet = If(chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked, 0, 1)
            ' MontaSet opens the list in the requested order. Retorno stays 0 while a current
            ' record exists, and LeProximo advances until it changes. An empty list leaves only
            ' the root node.
            .MontaSet()
            Do While .Retorno = 0
                ' Code "A1" with name "Geral" gives the key "FA1" and the text "A1 - Geral".
                ' TWFicha_NodeClick later reads the name back from this text.
                objNode = TWFicha.Nodes.Add("Root", 4, "F" & .CodFicha, .CodFicha & " - " & .Denominacao, 0, 0)
                objNode.Tag = .CodFicha
                objNode.Image = 17
                .LeProximo()
            Loop
        End With

Sai:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição das Fichas")
        Resume Sai

    End Sub

    ''' <summary>
    ''' True enables the data frame, the Delete button and the questions button. False also disables
    ''' those, clears both fields, disables Save and Cancel and resets the mode to 0. Callers pass 0
    ''' or 1, which convert to Boolean because Option Strict is off.
    ''' </summary>
    Private Sub sSetTela(ByVal pMode As Boolean)

        If pMode Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBEXCLUI, CRToolBar80.crEnumTBBotaoStatus.Normal)
        Else
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBEXCLUI, CRToolBar80.crEnumTBBotaoStatus.Desativado)
        End If

        frDados.Enabled = pMode

        If Not pMode Then
            frDados.Caption = "<<não selecionado>>"

            txCodFicha.Text = ""
            txCodFicha.Enabled = False

            txDenom.Text = ""

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBGRAVA, CRToolBar80.crEnumTBBotaoStatus.Desativado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBCANCELA, CRToolBar80.crEnumTBBotaoStatus.Desativado)

            liModoEdicao = 0
        End If

        cmdQuestoes.Enabled = pMode

    End Sub
    Private Sub cmdQuestoes_Click() Handles cmdQuestoes.Click

        ' Errors are ignored so the pointer is always reset after the modal window closes.
        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fARFichaDetalhe.Show(1, Nothing)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Dim liRetorno As Short
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Include switches to mode 1 with an empty, editable code. Delete and questions
                ' stay disabled because no record exists yet.
                If Not CR_f76ChecaUsrPriv((lsUsrPrivInd), crPrivInclui, 0) Then Exit Sub
                liModoEdicao = 1
                frDados.Enabled = True
                frDados.Caption = "Inclusão"
                cmdQuestoes.Enabled = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBEXCLUI, CRToolBar80.crEnumTBBotaoStatus.Desativado)
                txCodFicha.Enabled = True

                txCodFicha.Text = ""
                txDenom.Text = ""

                txCodFicha.SetFocus()
            ' No action here; editing begins by selecting a node and typing a new name.
            Case "EDITA"
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv((lsUsrPrivInd), crPrivInclui, 0) Then Exit Sub
                ' Both fields must be non-blank after trimming; otherwise a message shows and
                ' focus goes to the empty field.
                If Trim(txCodFicha.Text) = "" Then
                    liRetorno = oErr.CR_Msg(13, 16, "Crítica")
                    txCodFicha.SetFocus() : Exit Sub
                End If
                If Trim(txDenom.Text) = "" Then
                    liRetorno = oErr.CR_Msg(14, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oFARHdr

                    .CodFicha = txCodFicha.Text
                    .Denominacao = txDenom.Text

                    liRetorno = .BuscaChave()

                    ' A Retorno above 2 is shown as a message number. A Retorno of 1 or 2 leaves
                    ' the form unchanged with no message.
                    .Salva(liModoEdicao)

                    If .Retorno > 2 Then
                        liRetorno = oErr.CR_Msg(.Retorno, 16, "Crítica")
                    ElseIf .Retorno = 0 Then
                        ' The audit line is written before sSetTela clears txCodFicha, e.g.
                        ' "Avaliação de Reação/Cabeçalho/Inclui/Ficha: A1".
                        oAudit.CR_Registra("Avaliação de Reação/Cabeçalho/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Ficha: " & txCodFicha.Text)
                        sSetTela(0)
                        sCarregaFichas()
                        liModoEdicao = 0
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.IndiceBCANCELA)
                    End If

                End With

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv((lsUsrPrivInd), crPrivExclui, 0) Then Exit Sub

                With oFARHdr
                    .CodFicha = txCodFicha.Text
                    ' A result of 1 means events use this form, which needs an explicit Yes (No is
                    ' the default). A result of -1 aborts without asking. Any other result gets
                    ' the generic confirmation.
                    liRetorno = .TemEventoAssociado(P_EmpCurso)
                    If liRetorno = 1 Then
                        If VBLibrary.VB6Methods.MsgBox6("Esta Ficha está associada a Eventos! Exclui assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then
                            ' Fim restores the mouse pointer on every early exit from the delete
                            ' path.
                            GoTo Fim
                        End If
                    ElseIf liRetorno = -1 Then
                        GoTo Fim
                    ElseIf oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then
                        GoTo Fim
                    End If
                End With

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oFARHdr

                    .Exclui(P_EmpCurso)

                    ' Only a successful delete audits, clears the form and reloads the tree. Other
                    ' results leave the screen as it was.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Avaliação de Reação/Cabeçalho/Exclusão/Ficha: " & txCodFicha.Text)
                        sSetTela(0)
                        sCarregaFichas()
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.IndiceBCANCELA)
                    End If

                End With
            Case "CANCELA"
                ' Cancel leaves only Include active and then clears the data frame.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBEXCLUI, CRToolBar80.crEnumTBBotaoStatus.Desativado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBGRAVA, CRToolBar80.crEnumTBBotaoStatus.Desativado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBCANCELA, CRToolBar80.crEnumTBBotaoStatus.Desativado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBEDITA, CRToolBar80.crEnumTBBotaoStatus.Desativado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBINCLUI, CRToolBar80.crEnumTBBotaoStatus.Normal)
                sSetTela(0)
        End Select

Fim:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' The error is shown, then control resumes at Fim so the pointer is reset.
        liRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim

    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Icon = FMDI.Icon
        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")
        Me.lsUsrPrivInd = T_TRN.T_Priv.AvalReacQst

        ' The connection must be set here because the chkOrdem_Click call below loads the tree
        ' through oFARHdr.
        With oFARHdr
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        ' The form opens in alphabetical order; the explicit click call performs the first load.
        chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        chkOrdem_Click()

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

    End Sub
    Private Sub TWFicha_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWFicha.NodeClick

        ' The root node carries no record, so clicking it clears the form and the shared code and
        ' name.
        If Node.Parent Is Nothing Then

            sSetTela(0)

            T_TRN.T_avrCodFicha = ""
            T_TRN.T_avrDenomFicha = ""

        Else

            ' Held True while the fields are filled, so txDenom_Change does not enable Save or
            ' switch to edit mode.
            lfLoading = True
            liModoEdicao = 0

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBGRAVA, CRToolBar80.crEnumTBBotaoStatus.Desativado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBCANCELA, CRToolBar80.crEnumTBBotaoStatus.Desativado)

            T_TRN.T_avrCodFicha = Node.Tag
            txCodFicha.Text = T_TRN.T_avrCodFicha
            txCodFicha.Enabled = False

            ' The name is the text after the first hyphen, trimmed: "A1 - Geral" yields "Geral".
            T_TRN.T_avrDenomFicha = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))
            txDenom.Text = T_TRN.T_avrDenomFicha

            sSetTela(1)

            frDados.Caption = "Edita"

            lfLoading = False

        End If

    End Sub
    ''' <summary>
    ''' Only user typing gets past the lfLoading check. It enables Save and Cancel and marks mode 2,
    ''' unless an include (mode 1) is pending.
    ''' </summary>
    Private Sub txDenom_Change() Handles txDenom.Change


        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBGRAVA, CRToolBar80.crEnumTBBotaoStatus.Normal)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.IndiceBCANCELA, CRToolBar80.crEnumTBBotaoStatus.Normal)
            If liModoEdicao <> 1 Then
                liModoEdicao = 2
            End If
        End If

    End Sub
End Class
