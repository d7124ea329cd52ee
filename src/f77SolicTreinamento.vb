' Runs a form for browsing training requests and changing their status. On load, two status combos
' are filled and the grid is filled from the shared oSolicTrein object, filtered by the status
' picked in cbSelStatus. Clicking a grid row stores its request number in sNroSolic. The EDITA
' toolbar button then opens the second tab and loads that single request into the detail fields.
' SALVA writes the cbStatus choice through the same object, reloads the grid and returns to the
' list through the cancel button.
Imports VBLibrary
Imports VBLibrary.VB6AppData
Imports VBLibrary.VB6FileSystem
Imports VBLibrary.VB6Globals
Imports VBLibrary.VB6GlobalsDAO
Imports VBLibrary.VB6GlobalsADO
Imports VBLibrary.VB6Helper
Partial Friend Class f77SolicTreinamento
  Inherits VBLibrary.VB6Form
    
  ''' <summary>
  ''' Used for both the grid listing and the single-request load; SALVA's SetaStatus receives only a
  ''' status index, so it depends on the state this object holds.
  ''' </summary>
  Dim oSolicTrein As New o77TRNSolicTrein
  ''' <summary>
  ''' True only while Form_Load runs, so the combo Click handlers do not reload the grid or enable
  ''' toolbar buttons while the combos are being filled.
  ''' </summary>
  Dim lfLoading As Boolean
  ''' <summary>
  ''' Request number taken from column 0 of the clicked grid row; 0 means an empty row was clicked,
  ''' and EDITA loads whatever number is held here.
  ''' </summary>
  Dim sNroSolic As Integer

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    InitializeComponents()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    MyBase.ObjectIsInitializing = True
    InitializeComponent()
    optTipoPrazoAval = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optTipoPrazoAval_001, optTipoPrazoAval_000})
    optReservaSala = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optReservaSala_001, optReservaSala_000})
    optCoffeBreak = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optCoffeBreak_001, optCoffeBreak_000})
    MyBase.ObjectIsInitializing = False
  End Sub
   
  Private Sub cbSelStatus_Click() Handles cbSelStatus.Click
    If Not lfLoading Then
      Call sCarregaGrid()
    End If
  End Sub
   
  Private Sub cbStatus_Click() Handles cbStatus.Click
    If Not lfLoading Then
      ' Any status change made by the user enables this toolbar button.
      Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_BTN_PAGAR_FORM, CRToolBar80.crEnumTBBotaoStatus.CR_TB_BTN_ENABLED)
    End If
  End Sub
  
  Private Sub Form_Load() Handles MyBase.Load
    
    Call setaHelpContextID(Me)
    
    Me.Left = 0
    Me.Top = 0
    
    lfLoading = True
        
    Call CRTBAR1.CR_SetBarra("010200000")
    
    With oSolicTrein
      .BDConexao = HSIS.BDConexao
      .BDClasse = HSIS.BDClasse
    End With
    
    ' The detail tab stays locked until EDITA opens it.
    SSTab1.TabEnabled(1) = False
    
    Call sCarregaComboStatus(cbSelStatus, True)
    Call sCarregaComboStatus(cbStatus, False)
    Call sCarregaGrid()
    
    ' Cleared only after the combos are filled and the grid is loaded, because setting ListIndex
    ' during filling can raise the Click handlers.
    lfLoading = False
  End Sub
 
  
  ''' <summary>
  ''' The combo position doubles as the status code: 0 Aberta, 1 Realizada, 2 Cancelada, the same
  ''' codes sCarregaGrid maps back to text. Only the filter combo gets a fourth "Todas" entry at
  ''' index 3.
  ''' </summary>
  Private Sub sCarregaComboStatus(ByRef pCombo As VB6ComboBox, ByVal pTodos As Boolean)
    pCombo.Clear()
    pCombo.AddItem("Aberta", -1)
    pCombo.AddItem("Realizada", -1)
    pCombo.AddItem("Cancelada", -1)
    If pTodos Then
      pCombo.AddItem("Todas", -1)
    End If
    
    pCombo.ListIndex = 0
  End Sub
 
  Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

    On Error GoTo Trata_Erro
    
    Select Case Button.Key
      Case "SAI"
        VB6Methods.Unload6(Me)
        Exit Sub
  
      Case "EDITA"
        SSTab1.TabEnabled(1) = True
        SSTab1.Tab = 1
        grTreinamentos.Enabled = False
        Call sBuscaSolicitacao(sNroSolic)
        Call CRTBAR1.CR_SetBarra("020210000")
            
      ' The status is saved first and the grid is reloaded afterwards, so the list shows the new
      ' status. The cancel button then takes the form back to the list tab.
      Case "SALVA"
        Call oSolicTrein.SetaStatus(cbStatus.ListIndex)
        Call sCarregaGrid()
        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_BTN_CANCELAR_FORM)
              
      Case "CANCELA"
        SSTab1.Tab = 0
        SSTab1.TabEnabled(1) = False
        Call CRTBAR1.CR_SetBarra("010200000")
        grTreinamentos.Enabled = True
    End Select
    
Trata_Fim:
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Trata_Erro:
    ' Any error in a toolbar action is shown to the user, after which the mouse pointer is reset.
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume Trata_Fim
  End Sub
  
  Private Sub sMontaGrid()
    Dim lgGrid As VB6MSFlexGrid
    
    lgGrid = grTreinamentos
    
    With lgGrid
      
      ' Row 0 holds the headers, so 34 data rows exist before sCarregaGrid has to add more.
      .Rows = 35
      .Cols = 4
      
      .Row = 0
      
      .Col = 0
      .Text = "Nro. Solic."
      .ColWidth(0) = 2100
      
      .Col = 1
      .Text = "Nome Treinamento"
      .ColWidth(1) = 6200
      
      .Col = 2
      .Text = "Requisitante"
      .ColWidth(2) = 5000
      
      .Col = 3
      .Text = "Status"
      .ColWidth(3) = 2000
      
    End With
    
  End Sub
  
  Private Sub sBuscaSolicitacao(ByVal pNroSolic As Integer)
  
    On Error GoTo Trata_Erro
    
    Dim lgSol As o77TRNSolicTrein
    Dim lgRetorno As Short
    Dim lgPessoas() As String
    Dim i As Short
  
    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
    
    'carrega os registros
    lgSol = oSolicTrein
    
    With lgSol
      ' TotalSet False with a request number asks for one request; the filter argument allows
      ' every status.
      .TotalSet = False
      .NroSolicitacao = pNroSolic
      .MontaSet(crStatus.cr3Todos)
      
      ' A nonzero Retorno means no request was found, so the detail fields keep their previous
      ' contents.
      If .Retorno <> 0 Then
        GoTo Trata_Fim
      
      ElseIf .Retorno = 0 Then
  
        txNroSolicitacao.Text = pNroSolic
        cbStatus.ListIndex = .Status
        
        ' An invalid date clears the field.
        If VB6Methods.IsDate6(.DataEnvio) Then
          txDataInclusao.Text = .DataEnvio
        Else
          txDataInclusao.Text = ""
        End If
        
        txRequisitante.Text = oModObj.CR_fGetMatrExterna(.CodSolicitante) & " - " & _
                              oModObj.CR_fGetNomePessoa(.CodSolicitante)
        
        ' CodPessoasSel is a comma-separated list of person codes. Each code is shown as external
        ' registration plus name.
        lgPessoas = VB6Methods.Split6(.CodPessoasSel, ",", -1, CompareMethod.Binary)
        lstColaboradores.Clear()
        For i = 0 To VB6ArrayMethods.UBound6(lgPessoas, 1)
          lstColaboradores.AddItem(oModObj.CR_fGetMatrExterna(CInt(lgPessoas(i))) & _
                                   " - " & _
                                   oModObj.CR_fGetNomePessoa(CLng(lgPessoas(i))), -1)
        Next
      
        ' Concatenating an empty string makes sure a string is assigned to the text box.
        txNomeTrein.Text = .NomeTreinamento & ""
        txJust.Text = .Justificativa & ""
        txObj.Text = .Objetivo & ""
        txObservacaoAV.Text = .ObservacaoAprov & ""
        
        
        chkProva.Value = .TipoProva
        chkFicha.Value = .TipoFichaAvalEfic
        chkAudi.Value = .TipoMiniAudit
        chkResultInd.Value = .TipoResultIndicador
        chkOutro.Value = .TipoOutro
        txOutro.Text = .TipoOutroDescricao & ""
        
        chkNecessAval.Value = .TipoSemNecessidade
        txNroMesouSem.Text = .PrazoAval
        ' Only codes 0 and 1 select a button, and index 0 is the _001 control. Any other value
        ' leaves the buttons as the previous request set them. The same applies to ReservaSala and
        ' CoffeBreak.
        Select Case .TipoPrazoAval
          Case 0
            optTipoPrazoAval(0).Value = True
              
          Case 1
            optTipoPrazoAval(1).Value = True
               
        End Select
        
        txValTrein.Text = .ValorTreinamento
        txCentroCusto.Text = .CentrosCustosDescontados & ""
      
        Select Case .ReservaSala
          Case 0
            optReservaSala(0).Value = True
              
          Case 1
            optReservaSala(1).Value = True
   
        End Select
           
        Select Case .CoffeBreak
          Case 0
            optCoffeBreak(0).Value = True
              
          Case 1
            optCoffeBreak(1).Value = True
   
        End Select
            
        txDatasTreinamento.Text = .DatasTreinamento & ""
        txCargaHoraria.Text = .CargaHoraria & ""
        txLocal.Text = .LocalTreinamento & ""
        txHorarioRealizacao.Text = .HorarioRealizacao & ""
        txResponsavel.Text = .ResponsavelInstrutor & ""
        txIdioma.Text = .Idioma & ""
        txDataAprovacao.Text = .DataAprov & ""
      
        VB6Methods.DoEvents6()
      
      End If
              
    End With
  
Trata_Fim:
  
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub
  
Trata_Erro:
    lgRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sBuscaSolicitacao", 0)
    ' A reply of 5 from the error dialog resumes at the statement after the failing one. Any other
    ' reply abandons the load.
    If lgRetorno = 5 Then 'resume
      Resume Next
    End If
    Resume Trata_Fim

  End Sub
   
  Private Sub sCarregaGrid()
    
    On Error GoTo Trata_Erro
    
    Dim lgSolSet As o77TRNSolicTrein
    Dim lgRetorno As Short
    Dim lgLin As Short
  
    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
    
    ' The grid is cleared and its headers and row count are rebuilt on every call, so a reload
    ' with fewer requests leaves no stale rows.
    grTreinamentos.Clear()
      
    Call sMontaGrid()
    
    'carrega os registros
    lgSolSet = oSolicTrein
    
    With lgSolSet
      .CodEmpresa = HSIS.CodEmpresa
      .TotalSet = True
      
      ' The filter combo's index is passed as the status filter; index 3 ("Todas") goes in as 3.
      .MontaSet(cbSelStatus.ListIndex)
     
      If .Retorno <> 0 Then
        GoTo Trata_Fim
      Else
           
        lgLin = 1
        ' MontaSet positions on the first record and LeProximo advances; the loop ends as soon as
        ' Retorno becomes nonzero.
        Do While .Retorno = 0
          
          grTreinamentos.Row = lgLin
          
          grTreinamentos.Col = 0
          grTreinamentos.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
          grTreinamentos.Text = .NroSolicitacao
          
          grTreinamentos.Col = 1
          grTreinamentos.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
          grTreinamentos.Text = .NomeTreinamento
          
          grTreinamentos.Col = 2
          grTreinamentos.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
          ' This column shows the raw requester code, not the name shown on the detail tab.
          grTreinamentos.Text = .CodSolicitante
          
          grTreinamentos.Col = 3
          grTreinamentos.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
          Select Case .Status
            Case 0
              grTreinamentos.Text = "Aberta"
            Case 1
              grTreinamentos.Text = "Realizada"
            Case 2
              grTreinamentos.Text = "Cancelada"
          End Select
    
          lgLin = lgLin + 1
          ' The grid grows one row at a time once it is full. With 35 rows, writing row 34 makes
          ' lgLin 35, which exceeds 34, so Rows becomes 36.
          If lgLin > grTreinamentos.Rows - 1 Then
            grTreinamentos.Rows = lgLin + 1
          End If
  
          Call .LeProximo()
          VB6Methods.DoEvents6()
      
        Loop
      
      End If
              
    End With
  
Trata_Fim:
  
    ' Runs after both success and error, so every reload, including the one in Form_Load, also
    ' returns the form to list mode.
    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_BTN_CANCELAR_FORM)
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub
  
Trata_Erro:
    lgRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
    If lgRetorno = 5 Then 'resume
      Resume Next
    End If
    Resume Trata_Fim

  End Sub
  
  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    On Error Resume Next
    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
  
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
  End Sub
  
  Private Sub grTreinamentos_Click() Handles grTreinamentos.Click
    With grTreinamentos
      .Col = 0
      ' Column 0 of the clicked row holds the request number; rows past the loaded data are blank.
      If Trim(.Text) = "" Then
        sNroSolic = 0
        Call CRTBAR1.CR_SetBarra("020200000")
        
      Else
        ' Val reads the leading number from the cell. Setting ColSel to the last column then
        ' highlights the whole row.
        sNroSolic = Val(.Text)
        Call CRTBAR1.CR_SetBarra("010200000")
   
        .Col = 0
        .ColSel = .Cols - 1
      End If
    End With
  End Sub
 
  
  Private Sub grTreinamentos_DblClick() Handles grTreinamentos.DblClick
      
    With grTreinamentos
      .Col = 0
      If Trim(.Text) = "" Then
        sNroSolic = 0
        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_BTN_CANCELAR_FORM)
      Else
        sNroSolic = Val(.Text)
        ' A double click on a filled row goes straight into edit mode through the EDITA button,
        ' using the number just stored.
        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_BTN_EDITAR_FORM)
        .ColSel = .Cols - 1
      End If
    End With
    
  End Sub
  
End Class
