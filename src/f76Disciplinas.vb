' Maintains a company's discipline records through a tree of existing codes, a detail frame and a
' toolbar whose clicks all pass through CRTBAR1_Clicado. That handler calls sMostraTela to put the
' frame into a blank, inclusion or edit state, and it simulates Cancel after a successful save or
' delete so that the frame is cleared and sMostraDisciplinas rebuilds the tree. The tree click
' stores the chosen code in T_dcpCodDiscip and txCdDisc, and Edit and Delete then read those
' values. The lfLoading flag keeps programmatic field changes from switching the toolbar into its
' unsaved-changes layout.
Imports VB = Microsoft.VisualBasic

Partial Friend Class f76Disciplinas
	Inherits VBLibrary.VB6Form

	Private lfCancela As Short
	''' <summary>
	''' Set to 1 only by the inclusion state and to 0 otherwise, then passed to Salva and used to
	''' pick "Inclui" or "Edita" for the audit text.
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' True while sMostraTela fills the fields; it stays True after a failed record read until the
	''' next blank state resets it.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' Privilege value checked before include, delete, save and print.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	''' <summary>
	''' One data object serves the list walk, single reads, saves and deletes, so each use sets
	''' CodEmpresa again before calling it.
	''' </summary>
	Private oDisc As New o76Disciplina


	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		Me.ObjectIsInitializing = False
	End Sub

	''' <summary>
	''' The instructor form is shown modally, so the pointer goes back to Default only after it
	''' closes; the button is enabled only in the edit state.
	''' </summary>
	Private Sub cmdInstrut_Click() Handles cmdInstrut.Click
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Hourglass

        f76DisciplinaInstrutor.Show(1, Nothing)

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Default
    End Sub

    ''' <summary>
    ''' Any runtime error jumps to TrataClique, shows a message and resumes at SaiClique, which
    ''' resets the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataClique
        Dim sSQL As String
        sSQL = ""

        Select Case button.Key
            Case "SAI" 'Tem que ser o 1o Botão
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclusao, 0) Then Exit Sub
                sMostraTela(1)
                CRTBAR1.CR_SetBarra("2222102")
                TWDiscip.Enabled = False
            Case "EDITA"
                ' sMostraTela(0) loads the record whose code the tree click put into txCdDisc.
                frDisciplinas.Enabled = True
                sMostraTela(0)
                CRTBAR1.CR_SetBarra("2222102")
                TWDiscip.Enabled = False
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExclusao, 0) Then Exit Sub
                ' Deletion is refused while any course row in TRN_CURSO_DISCIP still references
                ' this code; single quotes are doubled so the values stay valid SQL literals.
                sSQL = "SELECT tcdCodDisciplina FROM TRN_CURSO_DISCIP"
                sSQL = sSQL & " WHERE tcdCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                sSQL = sSQL & " AND tcdCodDisciplina='" & Replace(T_dcpCodDiscip, "'", "''") & "'"
                If oModObj.CR_fNaoPodeExcluir(sSQL, "Cursos") Then Exit Sub
                If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Hourglass
                With oDisc
                    .CodEmpresa = P_EmpCurso
                    .CodDisciplina = T_dcpCodDiscip
                    ' On success, auditing is followed by a simulated Cancel, which clears the
                    ' frame and reloads the tree.
                    .Exclui()
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Disciplinas/Exclui/Cód.:" & txCdDisc.Text)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCancelar)
                    End If
                End With
            Case "SALVA"
                ' Saving checks the inclusion privilege for both new and edited records.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclusao, 0) Then Exit Sub
                If VBLibrary.VB6Methods.Len6(txCdDisc.Text) = 0 Then
                    oErr.CR_Msg(400, 16, "Crítica")
                    txCdDisc.SetFocus()
                    Exit Sub
                ElseIf Trim(txDenom.Text) = "" Then
                    oErr.CR_Msg(401, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                ' A blank hours field becomes 0 so it passes the numeric check below.
                If Trim(txQH.Text) = "" Then
                    txQH.Text = 0
                End If
                If Not VBLibrary.VB6Methods.IsNumeric6(txQH.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    txQH.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Hourglass
                With oDisc
                    .CodEmpresa = P_EmpCurso
                    .CodDisciplina = txCdDisc.Text
                    .Titulo = txDenom.Text
                    ' The KeyPress handler turns a typed "." into ",", so the text is expected in
                    ' comma-decimal form for CDbl.
                    .CargaHoraria = CDbl(txQH.Text)
                    ' The content is stored in six slices of 250 characters; for 600 characters,
                    ' Conteudo holds 1–250, Conteudo1 holds 251–500, Conteudo2 holds 501–600 and
                    ' the rest are empty. Conteudo5 takes everything from position 1251 on.
                    .Conteudo = VB.Left(txConteudo.Text, 250)
                    .Conteudo1 = Mid(txConteudo.Text, 251, 250)
                    .Conteudo2 = Mid(txConteudo.Text, 501, 250)
                    .Conteudo3 = Mid(txConteudo.Text, 751, 250)
                    .Conteudo4 = Mid(txConteudo.Text, 1001, 250)
                    .Conteudo5 = Mid(txConteudo.Text, 1251)
                    .Salva(lfModoEdicao)
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Disciplinas/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cód.:" & txCdDisc.Text)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCancelar)
                    End If
                End With
            ' Returns to the blank state and reloads the tree, which also selects the first
            ' discipline again.
            Case "CANCELA"
                sMostraTela(2)
                lfModoEdicao = 0
                sMostraDisciplinas()
                CRTBAR1.CR_SetBarra("1222201")
                TWDiscip.Enabled = True
            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crImpressao, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Hourglass
                ' The print form is modeless, so the pointer is reset at SaiClique right after it
                ' opens.
                f76DisciplinaImprime.Show(0, Nothing)
        End Select

SaiClique:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Default
        Exit Sub

TrataClique:
        Dim lLixo As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume SaiClique
    End Sub


    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        ' Read once at load and used by every privilege check on this form.
        lsUsrPrivInd = T_Priv.CadDiscip

        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_SetBarra("1222201")

        ' The data object uses the application's shared connection.
        oDisc.BDConexao = HSIS.BDConexao
        oDisc.BDClasse = HSIS.BDClasse

        sMostraTela(2)
        sMostraDisciplinas()
    End Sub


    ''' <summary>
    ''' The tree is rebuilt from scratch each time: one expanded root, then one child per record of
    ''' the company.
    ''' </summary>
    Private Sub sMostraDisciplinas()
        On Error GoTo MostraDisciplinas
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Hourglass
        Dim objNode As VBLibrary.VB6Node
        With TWDiscip
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1
            objNode = .Nodes.Add(Nothing, 2, "Root", "Disciplinas Existentes", 0, 0)
            objNode.Image = 24 'Aberta
            objNode.Expanded = True
        End With
        With oDisc
            .CodEmpresa = P_EmpCurso
            .TotalSet = True
            ' With TotalSet True, MontaSet opens the full list; LeProximo advances until Retorno
            ' is nonzero, so an empty set leaves only the root.
            .MontaSet()
            While .Retorno = 0
                ' Each child's Tag keeps the bare code, which the node-click handler reads back.
                objNode = TWDiscip.Nodes.Add("Root", 4, "D" & .CodDisciplina, .CodDisciplina & " - " & .Titulo, 0, 0)
                objNode.Tag = .CodDisciplina
                objNode.Image = 17 'pasta
                objNode.Expanded = True
                .LeProximo()
            End While
        End With
        ' Node 1 is the root, so Nodes(2) is the first discipline and is selected only when at
        ' least one exists.
        If TWDiscip.Nodes.Count > 1 Then
            TWDiscip.SelectedItem = TWDiscip.Nodes(2)
        End If
        TWDiscip.SetFocus()
SaiDisciplinas:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Default
        Exit Sub
MostraDisciplinas:
        Dim lLixo As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume SaiDisciplinas
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' Only when Save is enabled does closing offer to save; answering Yes runs Save and
        ' cancels the unload so the form stays open.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.tbSalvar) Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbSalvar)
                Cancel = -1
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        ' The instructor form is closed along with this one, and errors such as it not being
        ' loaded are ignored.
        VBLibrary.VB6Methods.Unload6(f76DisciplinaInstrutor)
    End Sub

    ''' <summary>
    ''' pOper 1 clears the frame for a new record, 2 clears and disables it, and any other value
    ''' (callers pass 0) loads the record for txCdDisc.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)
        On Error GoTo ErrorHandler
        Dim lsBufferConteudo As String

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Hourglass

        Select Case pOper
            Case 1 '<Inclusão>
                lfModoEdicao = 1
                frDisciplinas.Enabled = True
                frDisciplinas.Caption = "<Inclusão>"
                txCdDisc.Text = ""
                txDenom.Text = ""
                txQH.Text = ""
                txConteudo.Text = ""
                txCdDisc.Enabled = True
                cmdInstrut.Enabled = False
                txCdDisc.SetFocus()
            Case 2 '<>
                lfLoading = True
                frDisciplinas.Enabled = False
                frDisciplinas.Caption = "<>"
                txCdDisc.Enabled = False
                txCdDisc.Text = ""
                txDenom.Text = ""
                txQH.Text = ""
                txConteudo.Text = ""
                cmdInstrut.Enabled = False
                lfModoEdicao = 0
                lfLoading = False
            Case Else '<Edicao>
                lfLoading = True
                frDisciplinas.Enabled = True
                frDisciplinas.Caption = "<Edição>"
                With oDisc
                    .CodEmpresa = P_EmpCurso
                    .CodDisciplina = txCdDisc.Text
                    .TotalSet = False
                    .MontaSet()
                    ' If the read fails, the fields keep their previous text and lfLoading stays
                    ' True.
                    If .Retorno = 0 Then
                        txCdDisc.Text = .CodDisciplina
                        T_dcpCodDiscip = txCdDisc.Text
                        txDenom.Text = .Titulo
                        T_dcpDenominacao = txDenom.Text
                        ' Hours are shown with thousands grouping and two decimals.
                        txQH.Text = VBLibrary.VB6Methods.Format6(.CargaHoraria, "#,##0.00", 0, 0) & ""
                        ' Rejoins the six slices written by Save into one text.
                        lsBufferConteudo = .Conteudo & .Conteudo1 & .Conteudo2 & .Conteudo3 & .Conteudo4 & .Conteudo5
                        txConteudo.Text = lsBufferConteudo
                        txCdDisc.Enabled = False
                        cmdInstrut.Enabled = True
                        lfLoading = False
                    End If
                End With
        End Select
SaiTela:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.Default
        Exit Sub
ErrorHandler:
        Dim lLixo As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume SaiTela
    End Sub


    Private Sub TWDiscip_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWDiscip.NodeClick
        ' A click on the root (no parent) acts as Cancel and forgets the selected code.
        If Node.Parent Is Nothing Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCancelar)
            T_dcpCodDiscip = ""
            Exit Sub
        End If
        T_dcpCodDiscip = Node.Tag
        ' Only the code is filled here; the other fields stay blank until Edit loads the record.
        txCdDisc.Text = T_dcpCodDiscip
        CRTBAR1.CR_SetBarra("2112201")
    End Sub

    ''' <summary>
    ''' Typing in a content field switches the toolbar to its save layout, but values set by
    ''' sMostraTela do not.
    ''' </summary>
    Private Sub txConteudo_Change() Handles txConteudo.Change
        If lfLoading Then
            Exit Sub
        Else
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If lfLoading Then
            Exit Sub
        Else
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub txQH_Change() Handles txQH.Change
        If lfLoading Then
            Exit Sub
        Else
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub txQH_KeyPress(ByRef KeyAscii As Short) Handles txQH.KeyPress
        ' ASCII 13 (Enter) is discarded, and 46 (".") is replaced by 44 (",").
        If KeyAscii = 13 Then KeyAscii = 0
        If KeyAscii = 46 Then KeyAscii = 44
    End Sub
End Class
