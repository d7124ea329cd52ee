' Edit form for one collection record, with code, classification, title, subtitle, authors,
' editor, place, publication date, complement and copy count. Form_Load either clears the screen
' for a new record or loads an existing one through oAcervo.MontaSet, based on
' T_TRN.T_bibModoAbre. The toolbar's Clicado event handles saving, cancelling and exiting. Saving
' validates the text boxes, copies them into oAcervo and calls Salva with lfModoEdicao. The PL1
' picklist supplies the editor code and name. Text box Change handlers change the toolbar pattern
' unless lfLoading is set by the routines that fill the fields.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary
Imports ADO = ADODB
Imports VBLibrary
Partial Friend Class f77BibliotecaAcervoEdita
    Inherits VB6.VB6Form

	''' <summary>
	''' Holds only cmdPlist_001. The button index goes to PL1.Indice, and PL1_Change uses it to
	''' decide which fields receive the picked values.
	''' </summary>
	Public cmdPlist As VB6.VB6ControlArray(Of VB6.VB6CommandButton)

  Private lfCancela As Short
	''' <summary>
	''' crVERDADEIRO while a new record is being entered, crFALSO when editing an existing one. It
	''' is passed to oAcervo.Salva and also decides what Cancel does.
	''' </summary>
	Private lfModoEdicao As Short
  ''' <summary>
  ''' True while sBuscaDados or sLimpaTela writes fields, so their Change handlers leave the toolbar
  ''' alone.
  ''' </summary>
  Private lfLoading As Boolean

  Private oAcervo As New oBibAcervo

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VB6.VB6ControlArray(Of VB6.VB6CommandButton)(New VB6.VB6CommandButton() {cmdPlist_001})
        Me.ObjectIsInitializing = False
    End Sub
	
	''' <summary>
	''' Sets up PL1 for the clicked index. Index 1 lists editors from TRN_BIB_EDITOR, showing code
	''' and name with code or alphabetical ordering. Ativa opens the list.
	''' </summary>
	Private Sub cmdPlist_Click(ByRef Index As Short)

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLTPadrao
		PL1.Indice = Index
		
		Select Case Index
			Case 1
				PL1.Titulo = "Editores"
				PL1.Campo1 = "edtCodEditor"
				PL1.Campo2 = "edtNome"
				PL1.Sql = "TRN_BIB_EDITOR"
				PL1.SqlOrdCod = "ORDER BY edtCodEditor ASC"
				PL1.SqlOrdAlfa = "ORDER BY edtNome ASC"
		End Select
		
		PL1.Ativa()
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VB6.VB6Button) Handles CRTBAR1.Clicado

		' Any error jumps to L4, which reports it and resumes at L3 so the pointer is restored.
		On Error GoTo L4
		
		Select Case button.Key
			
			Case "SAI" 'Sair
				
				VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "SALVA" 'Salvar
				
        ' Checks run in screen order. The first empty field shows a message, takes focus and stops
        ' the save. The code uses message 13 and the other fields use 24.
        If VB6Methods.Len6(txCdObra.Text) = 0 Then
          oErr.CR_Msg(13, 16, "Crítica")
          txCdObra.SetFocus()
          Exit Sub
        End If

        If VB6Methods.Len6(txClassif.Text) = 0 Then
          oErr.CR_Msg(24, 16, "Crítica")
          txClassif.SetFocus()
          Exit Sub
        End If

        If Trim(txTitulo.Text) = "" Then
          oErr.CR_Msg(24, 16, "Crítica")
          txTitulo.SetFocus()
          Exit Sub
        End If

        If Trim(txAutores.Text) = "" Then
          oErr.CR_Msg(24, 16, "Crítica")
          txAutores.SetFocus()
          Exit Sub
        End If

        If Trim(txCdEditor.Text) = "" Then
          oErr.CR_Msg(24, 16, "Crítica")
          cmdPlist(1).SetFocus()
          Exit Sub
        End If

        ' A blank copy count becomes 1 before the numeric check, so an empty field passes
        ' validation.
        If VB6Methods.Len6(txNroExemp.Text) = 0 Then
          txNroExemp.Text = 1
        End If

        If Not VB6Methods.IsNumeric6(txNroExemp.Text) Then
          oErr.CR_Msg(168, 16, "Crítica")
          txNroExemp.SetFocus()
          Exit Sub
        End If

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        With oAcervo
          .CodObra = txCdObra.Text
          .CodClassificacao = txClassif.Text
          .Titulo = txTitulo.Text
          .SubTitulo = txSubTitulo.Text
          .Autores = txAutores.Text
          .CodEditor = txCdEditor.Text
          .PLocal = txLocal.Text
          .DataPublicacao = txDatapub.Text
          .Complemento = txComplem.Text
          .NroExemplares = txNroExemp.Text

          ' The record is saved using the current mode. When Retorno is 0 the form switches to
          ' edit mode, so later saves are made in edit mode.
          .Salva(lfModoEdicao)
          If .Retorno = 0 Then
            lfModoEdicao = CR77BD.crFALSO
          End If

          ' The save-and-exit button is clicked whatever Retorno returned.
          CRTBAR1.CR_ClicaBotao((CRToolBar80.crEnumTBBotoes.crTBSalvaSair))
        End With
				
			Case "CANCELA" 'Cancelar
				
				' While inserting, Cancel clears the screen and re-enables the code field. While
				' editing, it reloads the stored record and drops the edits. Both branches restore
				' the toolbar pattern set on load.
				If lfModoEdicao = CR77BD.crVERDADEIRO Then
          sLimpaTela()
          txCdObra.Enabled = True
				Else
					sBuscaDados()
					lfModoEdicao = CR77BD.crFALSO
				End If
				CRTBAR1.CR_SetBarra("000220")
				
		End Select
L3: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
L4: 
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L3
		Resume
		
	End Sub
	
    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(CType(Me, VB6.VB6Form))

        Me.Icon = FMDI.Icon

        CR_s76CenterForm(CType(Me, VB6.VB6Form))

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("000220")

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        oAcervo.BD = CR77LibLogin.HSIS.BDConexao

        ' A value of 0 opens a blank form for a new record. Any other value loads the record whose
        ' code is in T_bibCodObra.
        If T_TRN.T_bibModoAbre = 0 Then
          sLimpaTela()
          lfModoEdicao = crVERDADEIRO
          txCdObra.Text = ""
          ' Re-enabled here because sLimpaTela disables the code field.
          txCdObra.Enabled = True
        Else
          txCdObra.Text = T_TRN.T_bibCodObra
          lfModoEdicao = CR77BD.crFALSO
          sBuscaDados()
        End If

    End Sub
	
    ''' <summary>
    ''' The user is asked only while the save button is active. Yes clicks save and cancels the
    ''' close, and No lets the form close.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If Not CRTBAR1.CR_BotaoAtivo((CRToolBar80.crEnumTBBotoes.crTBSalva)) Then
            Exit Sub
        End If

        If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
            CRTBAR1.CR_ClicaBotao((CRToolBar80.crEnumTBBotoes.crTBSalva))
            Cancel = True
        End If

    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
    On Error Resume Next

		VB6Methods.Unload6(Me)
		
	End Sub

		
	''' <summary>
	''' Looks up the record by the code in txCdObra and fills the fields only when Retorno equals
	''' crFALSO. The editor name comes from a separate lookup. lfLoading is reset on the error path
	''' as well, so typing still updates the toolbar afterwards.
	''' </summary>
	Private Sub sBuscaDados()
		
		On Error GoTo L1

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

    lfLoading = CR77BD.crVERDADEIRO

    With oAcervo
      .TotalSet = False
      .CodObra = txCdObra.Text
      .MontaSet()
      If .Retorno = crFALSO Then
        txClassif.Text = .CodClassificacao
        txTitulo.Text = .Titulo
        txSubTitulo.Text = .SubTitulo
        txAutores.Text = .Autores
        txCdEditor.Text = .CodEditor
        lblEditor.Caption = oTRNObj.TRN_fGetNomeEditor(txCdEditor.Text)
        txLocal.Text = .PLocal
        txDatapub.Text = .DataPublicacao
        txComplem.Text = .Complemento
        txNroExemp.Text = .NroExemplares
      End If

    End With

    lfLoading = CR77BD.crFALSO

L0:	
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
L1:
    lfLoading = CR77BD.crFALSO
    oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Exibição da Tela", 0)
    Resume L0
	End Sub
	
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' When Status is False no row is applied, and only the pointer is reset.
		If Not Status Then
			Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		Select Case Indice
			
			Case 1
        ' lfLoading is False here, so this assignment fires txCdEditor_Change and the toolbar gets
        ' the edited pattern.
        txCdEditor.Text = PL1.Retorno1
				lblEditor.Caption = PL1.Retorno2
				
		End Select
		
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

  End Sub

    ''' <summary>
    ''' Blanks every field except the code and disables the code box. Callers that need the code box
    ''' re-enable it.
    ''' </summary>
    Private Sub sLimpaTela()

        lfLoading = CR77BD.crVERDADEIRO

        txClassif.Text = ""
        txNroExemp.Text = ""
        txTitulo.Text = ""
        txSubTitulo.Text = ""
        txAutores.Text = ""
        txCdEditor.Text = ""
        lblEditor.Caption = ""
        txLocal.Text = ""
        txDatapub.Text = ""
        txComplem.Text = ""
        txCdObra.Enabled = crFALSO

        lfLoading = CR77BD.crFALSO

    End Sub
	
	
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Every text box Change handler does the same thing: unless a load is under way, it sets the
    ''' toolbar pattern "000110" in place of the "000220" used on load and cancel.
    ''' </summary>
    Private Sub txAutores_Change() Handles txAutores.Change

        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("000110")
        End If

    End Sub
	
	Private Sub txCdEditor_Change() Handles txCdEditor.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("000110")
		End If
		
	End Sub
	
	Private Sub txClassif_Change() Handles txClassif.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("000110")
		End If
		
	End Sub
	
	Private Sub txComplem_Change() Handles txComplem.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("000110")
		End If
		
	End Sub
	
	Private Sub txDatapub_Change() Handles txDatapub.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("000110")
		End If
		
	End Sub
	
	Private Sub txLocal_Change() Handles txLocal.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("000110")
		End If
		
	End Sub
	
	''' <summary>
	''' This handler also fires when the save routine fills in the default count of 1.
	''' </summary>
	Private Sub txNroExemp_Change() Handles txNroExemp.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("000110")
		End If
		
	End Sub
	
	Private Sub txSubTitulo_Change() Handles txSubTitulo.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("000110")
		End If
		
	End Sub
	
	Private Sub txTitulo_Change() Handles txTitulo.Change
		
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("000110")
		End If
		
	End Sub
End Class
