' A picker dialog that lists instructors in a two-column grid and returns the chosen code through
' the shared T_TRN object. On load it centres itself, shows the discipline from T_TRN in the
' status bar, and fills the grid from one of two sources chosen by an option value. Clicking a row
' stores its code and enables OK. Form_Unload then writes T_Retorno and, unless cancelled,
' T_itrCodInstrutor; closing the window other than from code counts as a cancel.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class f76EventoInstrAloca
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Set by Cancel or by a non-code close, and read in Form_Unload to decide whether the
	''' selection is returned.
	''' </summary>
	Private lfCancela As Boolean
	
	''' <summary>
	''' Code of the last clicked row; it stays empty until a row that has a code is clicked.
	''' </summary>
	Private lsCdInstr As String = ""
	
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub InitializeComponents()
		ObjectIsInitializing = True
		InitializeComponent()
		ObjectIsInitializing = False
	End Sub
	
	Private Sub cmdCancela_Click() Handles cmdCancela.Click
		lfCancela = True
		Unload6(Me)
	End Sub
	
	Private Sub cmdOK_Click() Handles cmdOK.Click
		T_TRN.T_Retorno = True
		Unload6(Me)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		
		Top = (VisualBasic6_Support.Screen6.Height - Height) / 2
		Left = (VisualBasic6_Support.Screen6.Width - Width) / 2
		
		stBar_Control.Width = (Width / 15) - 1
		stBar.Panels.Item(1).Text = T_TRN.T_dcpCodDiscip
		stBar.Panels.Item(2).Text = T_TRN.T_dcpDenominacao
		
		lfCancela = False
		
		If CR77LibLogin.HSIS.CustomID = "CST0068" Then lblTitDesc.Caption = "Seleciona um Instrutor para a Agenda."
		
		' The row count fills the visible height at 230 units per row, so a 2300-high grid gets 10
		' rows, with row 0 as the header.
		Grid1.Rows = Grid1.Height / 230
		Grid1.Cols = 2
		Grid1.ColWidth(0) = 850
		Grid1.ColWidth(1) = 3800
		Grid1.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
		Grid1.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
		Grid1.Row = 0
		Grid1.Col = 0
		Grid1.Text = "Cód."
		Grid1.Col = 1
		Grid1.Text = "Instrutores"
		
		' A value of 1 lists the discipline's instructors, while 0 and any other value list all
		' instructors.
		If T_TRN.T_Opcoes.AlocaInstrEvento = 0 Then
			sMontaGridEve()
		ElseIf T_TRN.T_Opcoes.AlocaInstrEvento = 1 Then 
			sMontaGridDisc()
		Else
			sMontaGridEve()
		End If
		
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		
		If UnloadMode <> VBLibrary.VBRUN.QueryUnloadConstants.vbFormCode Then
			lfCancela = True
		End If
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		If lfCancela Then
			T_TRN.T_Retorno = False
		Else
			T_TRN.T_Retorno = True
			T_TRN.T_itrCodInstrutor = lsCdInstr
		End If
		
	End Sub
	
	
	Private Sub Grid1_Click() Handles Grid1.Click
		With Grid1
			.Col = 0
			' Blank filler rows have an empty code cell, so clicking them disables OK and no empty
			' code is returned.
			If .Text = "" Then
				cmdOK.Enabled = False
				Exit Sub
			End If
			lsCdInstr = .Text
			' Extends the selection across the whole row so that it shows highlighted.
			.ColSel = .Cols - 1
		End With
		cmdOK.Enabled = True
	End Sub
	
	
	Private Sub sMontaGridDisc()
		
		Dim loDiscInstr As o76DisciplinaInstrutor
		Dim li As Short
		
		On Error GoTo L1
		
		loDiscInstr = New o76DisciplinaInstrutor
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' Dropping to one row discards the previous contents before the grid is restored to its
		' visible size.
		Grid1.Rows = 1
		Grid1.Rows = Grid1.Height / 230
		
		With loDiscInstr
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.CodEmpresa = CR77Lib.P_EmpCurso
			.CodDisciplina = T_TRN.T_dcpCodDiscip
			.MontaSet()
			li = 1
			' Retorno 0 means a record is current, and LeProximo advances until Retorno becomes
			' nonzero.
			Do While .Retorno = 0
				
				Grid1.Row = li
				
				Grid1.Col = 0
				Grid1.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				Grid1.Text = .CodInstrutor
				
				Grid1.Col = 1
				Grid1.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				Grid1.Text = .Nome
				
				li = li + 1
				' Keeps one spare row ahead so the next record always has a row to fill; with few
				' records the unused rows stay blank.
				If li > Grid1.Rows - 1 Then Grid1.Rows = li + 1
				.LeProximo()
			Loop 
		End With
		
L0: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L1: 
		
		' After the error is shown, Resume L0 restores the normal mouse pointer.
		li = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Instrutores da Disciplina", vbOKOnly)
		Resume L0
		
	End Sub
	
	Private Sub sMontaGridEve()
		
		Dim li As Short
		
		Dim loInstrutor As oInstrutor
		loInstrutor = New oInstrutor
		
		On Error GoTo L1
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Grid1.Rows = 1
		Grid1.Rows = Grid1.Height / 230
		
		With loInstrutor
			.BD = CR77LibLogin.HSIS.BDConexao
			.CodEmpresa = CR77Lib.P_EmpCurso
			.TotalSet = True
			.MontaSet()
			li = 1
			Do While .Retorno = 0
				
				Grid1.Row = li
				
				Grid1.Col = 0
				Grid1.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				Grid1.Text = .CodInstrutor
				
				Grid1.Col = 1
				Grid1.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				Grid1.Text = .Nome
				
				li = li + 1
				If li > Grid1.Rows - 1 Then Grid1.Rows = li + 1
				
				.LeProximo()
			Loop 
		End With
L0: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L1: 
		
		' The error goes through the same recovery path as above, so the hourglass pointer never
		' stays on.
		li = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), vbOKOnly, "Instrutores")
		Resume L0
	End Sub
End Class
