' Shows and edits which instructors are allocated to one training event, either for the whole
' event or for each discipline of its course. Form_Load connects the data objects to the session
' database and reads the course to learn whether it is built from disciplines. The option buttons
' and the check box set the allocation mode in liAlocaInstrEvento and T_Opcoes, then rebuild the
' tree through sBuscaDisciplinas. Node clicks store the chosen discipline and instructor codes in
' lsCdDisc and lsCdInstr and enable Aloca or Remove. Those buttons save or delete through oEveItr
' and rebuild the tree. On close, QueryUnload derives the event status from the node keys.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary
Friend Class f76EventoInstrutores
    Inherits VB6.VB6Form

    ''' <summary>
    ''' Discipline code from the last clicked discipline node, or from the parent of a clicked
    ''' instructor node. Node clicks never clear it, so it can keep an older value.
    ''' </summary>
    Private lsCdDisc As String = ""
    ''' <summary>
    ''' Instructor code from the last clicked node, used as the instructor to delete in
    ''' cmdRemove_Click.
    ''' </summary>
    Private lsCdInstr As String = ""
    ''' <summary>
    ''' True only when Form_Load found course TipoEstrutura 0; it decides whether the tree gets a
    ''' Disciplinas branch.
    ''' </summary>
    Private lfCursoPorDisciplina As Boolean
    ''' <summary>
    ''' Mode 0 lists event-wide instructors and mode 1 lists instructors under each discipline. The
    ''' check box can also set 2, which makes sBuscaDisciplinas run neither instructor query.
    ''' </summary>
    Private liAlocaInstrEvento As Short
    Private oEveItr As New oEventoInstr
    Private oCurso As New o76TrnCursos
    Private oDscCur As New o76DisciplinaCurso

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optAloca = New VB6.VB6ControlArray(Of VB6.VB6OptionButton)(New VB6.VB6OptionButton() {optAloca_001, optAloca_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from scratch, so the previous node selection no longer applies.
    ''' </summary>
    Private Sub sBuscaDisciplinas(ByVal pCdCurso As String, ByVal pCdEve As String)
        ' Any runtime error goes to Err_Renamed, shows the message and resumes at Final, so the
        ' hourglass cursor is always reset.
        On Error GoTo Err_Renamed
        Dim lnQH As Double
        Dim Parent, Key As String
        Parent = ""
        Key = ""

        ' A blank event code stops before the cursor or the tree is touched.
        If Trim(pCdEve) = "" Then
            CR77Lib.oErr.CR_Msg(424, 16, "Crítica")
            Exit Sub
        End If

        MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        Me.TWInstr.Nodes.Clear()
        Me.cmdAloca.Enabled = False
        Me.cmdRemove.Enabled = False
        txDisciplina.Text = ""
        txInstrutor.Text = ""
        txQH.Text = ""

        With TWInstr
            .Nodes.Clear()
            .Style = VB6.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VB6.MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDITrein.ImageList1
        End With
        Dim nodX As VB6.VB6Node

        nodX = TWInstr.Nodes.Add(Nothing, 2, "Root", "Evento - " & T_eveCodEvento, 0, 0)
        nodX.Image = 8
        nodX.Expanded = True

        ' A course not built from disciplines skips the discipline query with Parent "Root", so
        ' lnQH stays 0.
        If lfCursoPorDisciplina Then  'Evento por Diciplina
            Key = "M"
            Parent = "M"
            nodX = Me.TWInstr.Nodes.Add("Root", 4, Key, "Disciplinas", 0, 0)
            nodX.Image = 17
            nodX.Expanded = True
        Else
            Parent = "Root"
            GoTo VerViaInstrutor
        End If

        With oDscCur
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            .MontaSet()
            ' With no disciplines found it jumps to Final. That skips even the event-wide
            ' instructor branch, and txQH stays blank from the clear above.
            If .Retorno <> 0 Then GoTo Final

            lnQH = 0
            ' Each discipline node is keyed "D"+code and carries the code in Tag.
            ' TWInstr_NodeClick and Form_QueryUnload depend on both.
            Do While .Retorno = 0
                Key = ("D" & .CodDisciplina)
                nodX = Me.TWInstr.Nodes.Add(Parent, 4, Key, .CodDisciplina & " - " & .Titulo, 0, 0)
                nodX.Tag = .CodDisciplina
                nodX.Image = 17
                nodX.Expanded = True
                ' Sums the hours of all disciplines, e.g. 8 and 12.5 give 20.5, which is shown as
                ' "20.50".
                lnQH = lnQH + .CargaHoraria

                If liAlocaInstrEvento = 1 Then ' Aloca Instrutores por Disciplina
                    With oEveItr
                        .CodEmpresa = P_EmpCurso
                        .CodCurso = T_eveCodCurso
                        .CodEvento = T_eveCodEvento
                        .CodDisciplina = oDscCur.CodDisciplina
                        .MontaSet(1)
                        Do While .Retorno = 0
                            ' The key joins discipline and instructor codes, so one instructor
                            ' allocated to two disciplines still gets two distinct keys.
                            nodX = Me.TWInstr.Nodes.Add(Key, 4, "P" & .CodDisciplina & .CodInstrutor, .CodInstrutor & " - " & .NomeInstrutor, 0, 0)
                            nodX.Tag = .CodInstrutor
                            nodX.Image = 14
                            nodX.Expanded = True
                            .LeProximo()
                        Loop
                    End With
                End If
                .LeProximo()
            Loop
        End With

VerViaInstrutor:  ' Se o evento todo só tem um instrutor ou a Alocação é por Evento

        ' Event-wide instructors are stored under discipline code "00000000" and keyed
        ' "P"+instructor. In a discipline-built course this branch sits beside Disciplinas.
        If liAlocaInstrEvento = 0 Then
            Key = "I"
            nodX = Me.TWInstr.Nodes.Add("Root", 4, Key, "Instrutores", 0, 0)
            nodX.Image = 17
            nodX.Expanded = True
            With oEveItr
                .CodEmpresa = P_EmpCurso
                .CodCurso = T_eveCodCurso
                .CodEvento = T_eveCodEvento
                .CodDisciplina = "00000000"
                .MontaSet(0)
                Do While .Retorno = 0
                    nodX = Me.TWInstr.Nodes.Add(Key, 4, "P" & .CodInstrutor, .CodInstrutor & " - " & .NomeInstrutor, 0, 0)
                    nodX.Tag = .CodInstrutor
                    nodX.Image = 14
                    nodX.Expanded = True
                    .LeProximo()
                Loop
            End With
        End If

        txQH.Text = VB6.VB6Methods.Format6(lnQH, "#,##0.00", 0, 0)

        ' Selects the node added right after Root, when there is one.
        If TWInstr.Nodes.Count > 1 Then
            TWInstr.SelectedItem = TWInstr.Nodes.Item(2)
        End If
        TWInstr.SetFocus()

Final:
        MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Err_Renamed:

        Dim liResp As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Grade de Disciplinas", 0)
        Resume Final

    End Sub

    Private Sub chkInstrutorDaDisciplina_Click() Handles chkInstrutorDaDisciplina.Click
        ' Unchecked (0) gives mode 1 and checked (1) gives mode 2. cmdAloca and cmdRemove read
        ' T_Opcoes and use lsCdDisc for any mode other than 0.
        liAlocaInstrEvento = chkInstrutorDaDisciplina.Value + 1
        T_Opcoes.AlocaInstrEvento = liAlocaInstrEvento
        sBuscaDisciplinas(T_eveCodCurso, T_eveCodEvento)
    End Sub

    Private Sub cmdAloca_Click() Handles cmdAloca.Click
        ' Errors in the dialog or the save are skipped, so the cursor reset at the end still runs.
        On Error Resume Next

        If Not CR77Lib.CR_f76ChecaUsrPriv(T_Priv.TrAgenda, CRSegMgr80.crEnumPrivilegios.VERMODIFICAR, 0) Then
            Exit Sub
        End If
        MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        ' Passes the selected discipline to the modal dialog through T_dcpCodDiscip. The dialog
        ' returns T_Retorno and the chosen T_itrCodInstrutor.
        T_dcpCodDiscip = lsCdDisc
        f76EventoInstrAloca.Show(1, Nothing)
        If T_Retorno Then

            With oEveItr
                .CodEmpresa = P_EmpCurso
                .CodCurso = T_eveCodCurso
                .CodEvento = T_eveCodEvento
                ' Uses the same discipline code that sBuscaDisciplinas queries: "00000000" when
                ' allocating per event, otherwise the selected discipline.
                If T_Opcoes.AlocaInstrEvento = 0 Then
                    .CodDisciplina = "00000000"
                Else
                    .CodDisciplina = lsCdDisc
                End If
                .CodInstrutor = T_itrCodInstrutor
                .Salva(1)
                ' Return codes above 2 show that code's message and 0 reloads the tree. Codes 1
                ' and 2 change nothing on screen.
                If .Retorno > 2 Then
                    CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                ElseIf .Retorno = 0 Then
                    sBuscaDisciplinas(T_eveCodCurso, T_eveCodEvento)
                End If
            End With

        End If
        MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub cmdOK_Click()
        VB6.VB6Methods.Unload6(Me)
    End Sub

    Private Sub cmdRemove_Click() Handles cmdRemove.Click
        If CR77Lib.CR_f76ChecaUsrPriv(T_Priv.TrAgenda, CRSegMgr80.crEnumPrivilegios.VERMODIFICAR, 0) Then
            ' Deletes only after the privilege check and a Yes on the confirmation.
            If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") = MsgBoxResult.Yes Then
                MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

                With oEveItr
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_eveCodCurso
                    .CodEvento = T_eveCodEvento
                    If T_Opcoes.AlocaInstrEvento = 0 Then
                        .CodDisciplina = "00000000"
                    Else
                        .CodDisciplina = lsCdDisc
                    End If
                    .CodInstrutor = lsCdInstr
                    .Exclui()
                    If .Retorno = 0 Then
                        sBuscaDisciplinas(T_eveCodCurso, T_eveCodEvento)
                    End If
                End With
                ' Remove is disabled whatever the delete returned; a new node click enables it
                ' again.
                cmdRemove.Enabled = False
                MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
            End If
        End If
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VB6.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_Renamed

        ' Only the "SAI" toolbar button is handled.
        Select Case button.Key
            Case "SAI"

                VB6.VB6Methods.Unload6(Me)

        End Select

        Exit Sub

Err_Renamed:
        Dim liResp As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CType(CR77LibView.FMDI, VB6.VB6Form).Icon

        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000000")

        ' For the session CustomID CST0068 the captions change to agenda wording.
        If CR77LibLogin.HSIS.CustomID = "CST0068" Then
            Me.Caption = "Agenda"
            Me.optAloca.Item(0).Caption = "Aloca Instrutor para a Agenda"
        End If


        Me.stBar_Control.Width = Me.Width / 15 - 1
        With stBar
            .Panels.Item(1).Text = T_eveCodCurso
            .Panels.Item(2).Text = T_eveCodEvento
            .Panels.Item(3).Text = T_eveTitulo
        End With

        oEveItr.BD = CR77LibLogin.HSIS.BDConexao
        With oDscCur
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        With oCurso
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_eveCodCurso
            ' If the course read fails, no option is set and lfCursoPorDisciplina stays False.
            ' Otherwise the per-discipline option is enabled only for discipline-built courses.
            .TotalSet = False
            .MontaSet(0, "")
            If .Retorno = 0 Then
                If .TipoEstrutura = 0 Then ' Curso por Disciplina
                    lfCursoPorDisciplina = True
                    optAloca.Item(1).Enabled = True
                Else
                    lfCursoPorDisciplina = False
                    optAloca.Item(1).Enabled = False
                End If
                ' Event-wide allocation is the default selection.
                optAloca.Item(0).Value = True
            End If

        End With


    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' Only an unload requested from code reports T_Retorno True; any other close reports
        ' False.
        If UnloadMode = 1 Then
            Dim cont_disc As Integer
            Dim D, I As Boolean
            D = False
            I = False
            T_eveStatus = 0
            For cont_disc = 1 To Me.TWInstr.Nodes.Count
                ' Status stays 0 unless the tree holds at least one discipline node and one
                ' instructor node anywhere. Event-wide "P" nodes beside disciplines also count.
                If VB.Left(Me.TWInstr.Nodes.Item(cont_disc).Key, 1) = "P" Then I = True
                If VB.Left(Me.TWInstr.Nodes.Item(cont_disc).Key, 1) = "D" Then D = True
            Next
            If D And I Then T_eveStatus = T_Opcoes.SitDefaultEvento
            T_Retorno = True
        Else
            T_Retorno = False
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        ' Releases the data objects created with the form.
        oEveItr = Nothing
        oCurso = Nothing
        oDscCur = Nothing
    End Sub

    Private Sub optAloca_Click(ByRef Index As Short)

        TWInstr.Nodes.Clear()
        cmdAloca.Enabled = False
        cmdRemove.Enabled = False

        ' Event-wide mode disables and unchecks the check box. Per-discipline mode starts at 1
        ' until the check box changes it.
        If optAloca.Item(0).Value Then ' Para o Evento
            chkInstrutorDaDisciplina.Enabled = False
            chkInstrutorDaDisciplina.Value = VB6.VBRUN.CheckBoxConstants.vbUnchecked
            liAlocaInstrEvento = 0
        Else
            liAlocaInstrEvento = 1  ' Aloca Instrutores por Disciplina
            chkInstrutorDaDisciplina.Enabled = True
        End If

        ' Shared options store the mode and the course structure for the allocation buttons and
        ' other forms.
        With T_Opcoes
            .AlocaInstrEvento = liAlocaInstrEvento
            .CursoPorDisciplina = lfCursoPorDisciplina
        End With

        sBuscaDisciplinas(T_eveCodCurso, T_eveCodEvento)

    End Sub

    Private Sub TWInstr_NodeClick(ByVal Node As VB6.VB6Node) Handles TWInstr.NodeClick
        ' Seleciona uma disciplina ou um instrutor do evento
        cmdAloca.Enabled = False
        ' Resets buttons and text on every click, so only the branch that matches the clicked node
        ' enables anything.
        cmdRemove.Enabled = False
        txDisciplina.Text = ""
        txInstrutor.Text = ""

        ' The root has no parent, so clicking it leaves both buttons disabled.
        If Node.Parent Is Nothing Then
            'Se não tem Parent , nada é possível.
        Else
            ' In mode 0 only instructor nodes and the "I" branch react; discipline nodes do
            ' nothing.
            If liAlocaInstrEvento = 0 Then     ' Aloca por Evento, sem disciplina
                If VB.Left(Node.Key, 1) = "P" Then ' Selecionou um instrutor
                    lsCdInstr = Node.Tag
                    cmdAloca.Enabled = False
                    cmdRemove.Enabled = True
                    ' Keeps the text after the first "-", e.g. "07 - Basics" gives " Basics" with
                    ' its leading space.
                    txInstrutor.Text = VB.Mid(Node.Text, InStr(Node.Text, "-") + 1)
                End If
                If VB.Left(Node.Key, 1) = "I" Then ' Selecionou o nó de instrutores
                    lsCdInstr = Node.Tag
                    cmdAloca.Enabled = True
                    cmdRemove.Enabled = False

                End If
            Else
                ' In modes 1 and 2, a discipline node enables Aloca for that discipline.
                If VB.Left(Node.Key, 1) = "D" Then ' Selecionou uma disciplina
                    lsCdDisc = Node.Tag
                    cmdAloca.Enabled = True
                    cmdRemove.Enabled = False
                    txDisciplina.Text = VB.Mid(Node.Text, InStr(Node.Text, "-") + 1)
                End If

                If VB.Left(Node.Key, 1) = "P" Then ' Selecionou um instrutor 
                    ' Takes the discipline from the parent node, so Remove deletes exactly this
                    ' discipline and instructor pair.
                    lsCdDisc = Node.Parent.Tag
                    lsCdInstr = Node.Tag
                    cmdAloca.Enabled = False
                    cmdRemove.Enabled = True
                    txDisciplina.Text = VB.Mid(Node.Parent.Text, InStr(Node.Parent.Text, "-") + 1)
                    txInstrutor.Text = VB.Mid(Node.Text, InStr(Node.Text, "-") + 1)
                End If
            End If
        End If
    End Sub
End Class
