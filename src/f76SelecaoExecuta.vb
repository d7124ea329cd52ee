' Runs a stored selection for the current profile and lets the user enrol the resulting people in
' a chosen course event. Option buttons set the scope and evaluation-form fields, and the check
' boxes set a selection code. cmdExecuta passes these to the profile's selection routine, then
' fills List1 from the result table. Each list row is pre-selected, and vlCodPessoa keeps that
' person's code at the same index as the row. cmdRegistra then walks the selected rows and saves
' one event-participant record per person through oEvePart, using the course and event chosen
' through the PL1 picklists.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VB6Methods

Friend Class f76SelecaoExecuta
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' Shared participant object; Form_Load binds it to the connection once, and cmdRegistra
	''' overwrites its fields and saves it once per selected list row.
	''' </summary>
	Private oEvePart As New oEventoPartic
	
	''' <summary>
	''' Scope argument for the selection routine: 0 when OptEmp(0) is chosen, 1 otherwise.
	''' </summary>
	Private liEscopo As Short
	''' <summary>
	''' Index (0 to 3) of the first checked optAval button, set by optAval_Click and passed to the
	''' selection routine.
	''' </summary>
	Private FormaAval As Short
    ''' <summary>
    ''' Person codes in list order, so vlCodPessoa(i) belongs to List1 row i; rebuilt on every
    ''' successful run of cmdExecuta.
    ''' </summary>
    Private vlCodPessoa() As Integer
	
	''' <summary>
	''' Selection code worked out from the check boxes in cmdExecuta just before it calls the
	''' selection routine.
	''' </summary>
	Private lfCand As Short

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		chkCand = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {chkCand_000, chkCand_001})
		cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_001, cmdPlist_000})
		optAval = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optAval_003, optAval_002, optAval_001, optAval_000})
		OptEmp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OptEmp_001, OptEmp_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	Private Sub chkAtivo_Click() Handles chkAtivo.Click
		' When both status boxes are cleared, chkCand(1) is cleared too, so it is never left
		' checked with no status chosen.
		If chkAtivo.Value = 0 And chkDesligado.Value = 0 Then
			chkCand(1).Value = VBRUN.CheckBoxConstants.vbUnchecked
		End If
	End Sub
	
	Private Sub chkCand_Click(ByRef Index As Short)

        ' Keeps at least one of the two chkCand boxes checked. chkCand(1) also decides whether the
        ' Ativo/Desligado boxes are usable: checking it enables and checks both, and unchecking it
        ' clears and disables both.
        Select Case Index
            Case 0
                If chkCand(0).Value = 0 And chkCand(1).Value = 0 Then
                    chkCand(1).Value = VBRUN.CheckBoxConstants.vbChecked
                    chkAtivo.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkDesligado.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkAtivo.Enabled = True
                    chkDesligado.Enabled = True
                End If
            Case 1
                If chkCand(1).Value = 0 And chkCand(0).Value = 0 Then
                    chkCand(0).Value = VBRUN.CheckBoxConstants.vbChecked
                    chkAtivo.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkDesligado.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkAtivo.Enabled = False
                    chkDesligado.Enabled = False
                ElseIf chkCand(1).Value = 0 Then
                    chkAtivo.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkDesligado.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkAtivo.Enabled = False
                    chkDesligado.Enabled = False
                ElseIf chkCand(1).Value = 1 Then
                    chkAtivo.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkDesligado.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkAtivo.Enabled = True
                    chkDesligado.Enabled = True
                End If
        End Select
    End Sub
	
	Private Sub chkDesligado_Click() Handles chkDesligado.Click
		If chkAtivo.Value = 0 And chkDesligado.Value = 0 Then
			chkCand(1).Value = VBRUN.CheckBoxConstants.vbUnchecked
		End If
	End Sub
	
	Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
		Dim indice As Short

        For indice = 0 To List1.ListCount - 1
            List1.Selected(indice) = False
        Next indice
    End Sub
	
	Private Sub cmdExecuta_Click() Handles cmdExecuta.Click
        Dim sSql As String
        Dim vlCont As Integer
        Dim rs As ADODB.Recordset
        Dim mAtivoNoEvento As String

        On Error GoTo L_Erro

        mAtivoNoEvento = ""

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Code table. Both chkCand checked gives 0 when both statuses are on, 5 for Ativo only,
        ' and 6 otherwise. chkCand(0) alone gives 1. Without chkCand(0), the codes are 2, 3 and 4
        ' in the same status order. For example, chkCand(1) checked with only Ativo checked gives
        ' 3.
        If chkCand(0).Value = VBRUN.CheckBoxConstants.vbChecked Then
            If chkCand(1).Value = VBRUN.CheckBoxConstants.vbChecked Then
                If chkAtivo.Value = VBRUN.CheckBoxConstants.vbChecked And chkDesligado.Value = VBRUN.CheckBoxConstants.vbChecked Then
                    lfCand = 0
                ElseIf chkAtivo.Value = VBRUN.CheckBoxConstants.vbChecked Then
                    lfCand = 5
                Else
                    lfCand = 6
                End If
            Else
                lfCand = 1
            End If
        Else
            If chkAtivo.Value = VBRUN.CheckBoxConstants.vbChecked And chkDesligado.Value = VBRUN.CheckBoxConstants.vbChecked Then
                lfCand = 2
            ElseIf chkAtivo.Value = VBRUN.CheckBoxConstants.vbChecked Then
                lfCand = 3
            Else
                lfCand = 4
            End If
        End If

        ' Registration stays off until a run has loaded rows, so vlCodPessoa always matches what
        ' is in the list.
        cmdRegistra.Enabled = False

        Me.List1.Clear()
        lblAguarde.Visible = True
        Me.Refresh()

        ' The result rows are read only when the selection routine returns a positive value;
        ' otherwise the list is simply left empty.
        If CShort(I_PERFIL.PFL_fExecSelecao(liEscopo, txCdIdent.Text, FormaAval, lfCand)) > 0 Then

            sSql = "SELECT *"
            sSql = sSql & " FROM TRN_RESULT_PSQATR, MATRICULA_EXTERNA WHERE"
            sSql = sSql & " setNroEstacao=" & CStr(HSIS.NroEstacao)
            ' Quotes are doubled so the company code cannot end the SQL literal early.
            sSql = sSql & " and setCodEmpresa='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
            sSql = sSql & " and setCodPessoa= mteCodPessoa"
            ' optAval(2) keeps rows with either origin flag set, and optAval(3) requires both. The
            ' other two choices add no origin filter.
            If optAval(2).Value Then
                sSql = sSql & " and (setOrigAtr=1 OR setOrigFat=1)"
            ElseIf optAval(3).Value Then
                sSql = sSql & " and setOrigAtr=1 AND setOrigFat=1"
            End If
            sSql = sSql & " ORDER BY setMatricula ASC"

            rs = HSIS.BDConexao.Execute(sSql, , 0)

            If rs.EOF Then
                MsgBox6("Resultado vazio!", MsgBoxStyle.Information, "Resultado")
            Else

                ' vlCont starts at -1, so the first row lands in slot 0 of this one-element array
                ' and later rows grow it. For example, three rows give indices 0..2, matching list
                ' rows 0..2.
                ReDim vlCodPessoa(0)

                vlCont = -1

                Do While Not rs.EOF

                    mAtivoNoEvento = "Ativo"

                    ' Label order: the candidate flag wins; otherwise last situation 3 means
                    ' Desligado, and anything else means Ativo.
                    If rs.Fields("mteCandidato").Value = 1 Then
                        mAtivoNoEvento = "Candidato"
                    Else
                        If Trim(rs.Fields("mteUltSituacao").Value) = 3 Then
                            mAtivoNoEvento = "Desligado"
                        Else
                            mAtivoNoEvento = "Ativo"
                        End If
                    End If

                    ' The registration number is zero-padded to six digits; for example, 42 is
                    ' shown as 000042.
                    List1.AddItem("(" & rs.Fields("setCodEmpPessoa").Value & ") " & Format6(rs.Fields("setMatricula").Value, "000000", 0, 0) & " - " & rs.Fields("setNomePessoa").Value & "   * " & mAtivoNoEvento, -1)
                    List1.Selected(List1.NewIndex) = True

                    vlCont = vlCont + 1

                    If vlCont > 0 Then
                        ReDim Preserve vlCodPessoa(vlCont)
                    End If

                    vlCodPessoa(vlCont) = rs.Fields("setCodPessoa").Value

                    rs.MoveNext()
                Loop

                cmdRegistra.Enabled = True

            End If

        End If

L_Saida:
        ' Reached on success and, through Resume, after an error, so the cursor and the wait label
        ' are always restored.
        rs = Nothing
        lblAguarde.Visible = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L_Erro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Resultado")
        Resume L_Saida

    End Sub

    Private Sub cmdOK_Click()
        Unload6(Me)
    End Sub
	
	''' <summary>
	''' Sets up the shared picklist PL1 for course (index 0) or event (index 1) and opens it. The
	''' choice comes back through PL1_Change, which also restores the cursor.
	''' </summary>
	Private Sub cmdPlist_Click(ByRef Index As Short)

        Dim vl_Sql As String

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            .Tipo = 0
            .Indice = Index

            Select Case Index

                ' CONTROLE DE CURSO
                Case 0
                    ' A new course voids any chosen event, so the event field is cleared and its
                    ' picker stays disabled until PL1_Change confirms a course.
                    cmdPlist(1).Enabled = False
                    txCodEvento.Text = ""
                    lblEvento.Caption = ""
                    .Titulo = "Cursos"
                    .Campo1 = "crsCodCurso"
                    .Campo2 = "crsTituloCurso"
                    .Sql = "TRN_CURSO WHERE crsCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "' AND " & "(crsHabilitado = 0 OR crsHabilitado Is Null)"
                    .SqlOrdCod = "ORDER BY crsCodCurso ASC"
                    .SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"

                ' NOME DO EVENTO DO CURSO
                Case 1
                    .Titulo = "Eventos"
                    .Campo1 = "eveCodEvento"
                    .Campo2 = "eveTituloEvento"
                    vl_Sql = "TRN_EVENTO WHERE eveCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                    ' Events are limited to the course currently shown in txCodCurso.
                    vl_Sql = vl_Sql & " AND eveCodCurso='" & Replace(txCodCurso.Text, "'", "''") & "'"
                    .Sql = vl_Sql
                    .SqlOrdCod = "ORDER BY eveCodEvento ASC"
                    .SqlOrdAlfa = "ORDER BY eveTituloEvento ASC"
            End Select

            .Ativa()

        End With

    End Sub
	
	Private Sub cmdRegistra_Click() Handles cmdRegistra.Click
        Dim wk_Contador As Integer
        Dim ret As Short

        On Error GoTo L_Erro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' A course and an event must both be chosen before anything is saved; focus goes to the
        ' matching picker.
        If txCodCurso.Text = "" Then
            MsgBox6("Selecione o Curso!", MsgBoxStyle.Critical, "Crítica")
            cmdPlist(0).SetFocus()
            GoTo L_Saida
        ElseIf txCodEvento.Text = "" Then
            MsgBox6("Selecione o Evento!", MsgBoxStyle.Critical, "Crítica")
            cmdPlist(1).SetFocus()
            GoTo L_Saida
        End If


        For wk_Contador = 0 To List1.ListCount - 1
            If List1.Selected(wk_Contador) = True Then
                With oEvePart
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = txCodCurso.Text
                    .CodEvento = txCodEvento.Text
                    ' Works because each list row index is also its index in vlCodPessoa.
                    .CodPessoa = vlCodPessoa(wk_Contador)
                    .Situacao = 0
                    .Conceito = ""
                    .Habilitado = 0
                    .DataImportacao = ""

                    ' Each selected person is saved with situation 0, not enabled, and no grade,
                    ' then added to the course curriculum. The curriculum call's return value is
                    ' not checked.
                    .Salva(1)

                    ret = T_f76RegCursoCurriculo(.CodPessoa, .CodEvento, .CodCurso, .Situacao, .Conceito)

                End With
            End If
        Next wk_Contador

L_Saida:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L_Erro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Registro da Pesquisa")
        Resume L_Saida
	End Sub

	Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
		Dim indice As Short

        For indice = 0 To List1.ListCount - 1
            List1.Selected(indice) = True
        Next indice

    End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
				
		On Error GoTo L_Erro
		

		' SAI and CANCELA both close the form; the other buttons do nothing here.
		Select Case button.Key
			
			'SAI
			Case "SAI"
				
				Unload6(Me)
				Exit Sub
			

			' NAO IMPLEMENTADOS NESTE FORMULARIO
			Case "INCLUI", "EDITA", "EXCLUI", "SALVA"
				
			' CANCELAMENTO DE ROTINA
			Case "CANCELA"
				Unload6(Me)
				Exit Sub
				
			Case Else
				
		End Select

L_Saida:
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
L_Erro: 
        Dim ret As Short
        ret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L_Saida
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		CR77Lib.setaHelpContextID(Me)
		
		Me.Icon = FMDI.Icon
		
		Me.Top = 45
		' Centers the form horizontally; for example, a screen 15360 wide and a form 9000 wide
		' give Left = 3180.
		Me.Left = (VisualBasic6_Support.Screen6.Width - Width) / 2
		
		' Counter shared through CR77Lib; Form_Unload decrements it, so each load is matched by
		' one unload.
		CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000000")
		
		With oEvePart
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With

		txCdIdent.Text = I_PERFIL.P_pflIdentif
		txDescr.Text = I_PERFIL.P_pflDescricao
		' Defaults are whole-company scope and the either-origin evaluation filter.
		OptEmp(0).Value = True
		optAval(2).Value = True
		
		'inicializa o candidato = para Colaborador
		If HSIS.CustomID = "CST0139" Then
            chkCand(1).Value = VBRUN.CheckBoxConstants.vbChecked
        Else
			chkCand(0).Value = VBRUN.CheckBoxConstants.vbChecked
		End If
		
	End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
    End Sub
	
	Private Sub List1_ItemCheck(ByRef Item As Short) Handles List1.ItemCheck
		If List1.ItemData(Item) = 0 Then
			List1.ItemData(Item) = -1
		Else
			List1.ItemData(Item) = 0
		End If
		
		If List1.ItemData(Item) = -1 Then
			List1.ItemData(Item) = 0
		Else
			List1.ItemData(Item) = -1
		End If
	End Sub
	
	Private Sub optAval_Click(ByRef Index As Short)
		Dim ii As Short
		
		' Takes the first checked button in index order as the evaluation form.
		For ii = 0 To 3
			If optAval(ii).Value = True Then
				FormaAval = ii
				Exit For
			End If
		Next ii
	End Sub

    Private Sub OptEmp_Click(ByRef Index As Short)
        If OptEmp(0).Value = True Then
            liEscopo = 0
        Else
            liEscopo = 1
        End If
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        On Error Resume Next

        ' A confirmed pick fills the code and caption; a course pick also enables the event
        ' picker. A cancelled pick clears only the field for that picker.
        If Status Then
            If Indice = 0 Then
                txCodCurso.Text = CStr(PL1.Retorno1)
                lblCurso.Caption = CStr(PL1.Retorno2)
                cmdPlist(1).Enabled = True
            Else
                txCodEvento.Text = CStr(PL1.Retorno1)
                lblEvento.Caption = CStr(PL1.Retorno2)
            End If
        Else
            If Indice = 0 Then
                txCodCurso.Text = ""
                lblCurso.Caption = ""
            ElseIf Indice = 1 Then
                txCodEvento.Text = ""
                lblEvento.Caption = ""
            End If
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		' Picklist errors go to the common handler, and the cursor is reset because cmdPlist_Click
		' left it as an hourglass.
		oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
End Class
