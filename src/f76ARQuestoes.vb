' Maintains evaluation questions: the grid lists every question under painted group header rows,
' and the edit frame below it adds, changes or deletes one question through oQst. Clicking a grid
' row copies it into the text boxes and switches to edit mode (lfModoEdicao = 2), while the
' toolbar's include key clears the boxes for a new one (mode 1); that mode is passed to
' oQst.Salva. The flag lfLoading is raised while code fills the boxes, so their Change handlers
' enable Save only for user edits, and an enabled Save later triggers the prompt on closing. The
' picklist PL1 fills the type and group fields, and each successful save, delete or cancel clears
' the screen and reloads the grid.
Partial Friend Class f76ARQuestoes
  Inherits VBLibrary.VB6Form
  Private oQst As New oARQuestoes
  Private lfModoEdicao As Short
  Private lfLoading As Boolean
  Private lsUsrPrivInd As String = "" 'Privilegios do Usuario com relacao a essa tela

  Private Sub chkOrdem_Click() Handles chkOrdem.Click
    If chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
      chkOrdem.Caption = "Ordem Numérica"
    Else
      chkOrdem.Caption = "Ordem Alfabética"
    End If
    
    sCarregaQuestoes()

  End Sub

  ''' <summary>
  ''' Only pModo = False does anything: it empties the edit fields, disables the frame and the type
  ''' picklist button; lfLoading keeps the clearing from enabling Save.
  ''' </summary>
  Private Sub sSetTela(ByVal pModo As Boolean)

    lfLoading = True
    
    If Not pModo Then      
      txNroQuestao.Text = ""
      txTpQuestao.Text = ""
      txTextoQuestao.Text = ""
      txCodGrupo.Text = ""
      lblGrupo.Caption = ""      
      frEdicao.Enabled = False
      frEdicao.Caption = "<>"
      cmdPlist(0).Enabled = False
    End If
    
    lfLoading = False
    
  End Sub

  ''' <summary>
  ''' Lists the questions group by group: each group opens with a painted row that carries its code
  ''' and name and leaves Q# empty, so clicking it clears the screen like a blank row. The questions
  ''' follow by number or, while chkOrdem is ticked, by text.
  ''' </summary>
  Private Sub sCarregaQuestoes()

    On Error GoTo Erro_Carga

    Dim liLinha As Short
    Dim lsGrupo As String = ""

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    With grQuest
      ' Dropping to the header row discards every old line and its green paint, then the grid is
      ' refilled to one row per 230 units of height, e.g. a height of 4600 gives 20 rows.
      .Rows = 1
      .Rows = CInt(.Height / 230)
    End With

    With oQst
      .TotalSet = True
      ' 0 lists by number and 1 by text, matching the caption set in chkOrdem_Click.
      .OrdemSet = If(chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked, 0, 1)
      .MontaSet()
      liLinha = 1
      ' Retorno stays 0 while MontaSet or LeProximo has a current record; any other value ends the
      ' list.
      Do While .Retorno = 0
        ' Room for a group row and its first question.
        If liLinha + 1 > grQuest.Rows - 1 Then grQuest.Rows = liLinha + 2
        grQuest.Row = liLinha
        ' A header is written whenever the group differs from the previous record's, and lsGrupo
        ' starts empty, so the first record always gets one unless its group code is empty.
        If .CodGrupo <> lsGrupo Then
          lsGrupo = .CodGrupo
          grQuest.Col = 2
          grQuest.Text = .CodGrupo
          grQuest.Col = 3
          grQuest.Text = .DenomGrupo
          PintaLinha()
          liLinha = liLinha + 1
          grQuest.Row = liLinha
        End If
        grQuest.Col = 0
        grQuest.Text = CStr(.CodQuestao)
        grQuest.Col = 1
        grQuest.Text = CStr(.TipoQuestao)
        grQuest.Col = 2
        grQuest.Text = .CodGrupo
        grQuest.Col = 3
        grQuest.Text = .Texto & .Texto1
        liLinha = liLinha + 1
        .LeProximo()
      Loop
    End With

    CRTBAR1.CR_SetBarra("10222")

Sai_Carga:
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Erro_Carga:
    ' Any failure stops filling at the current row and reports it, and Sai_Carga still restores
    ' the pointer.
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição das Questões")
    Resume Sai_Carga

  End Sub

  ''' <summary>
  ''' Paints every column of whichever row the caller made current, leaving Col on the last column.
  ''' </summary>
  Private Sub PintaLinha()

    Dim liCol As Integer

    With grQuest
      For liCol = 0 To .Cols - 1
        .Col = liCol
        .CellBackColor = VBLibrary.VB6Support.FromOleColor6(&H80FF80)
      Next liCol
    End With

  End Sub

  ''' <summary>
  ''' Both picklists share PL1, with Index telling PL1_Change which field to fill; the hourglass set
  ''' here is restored only by PL1_Change or PL1_TrapError.
  ''' </summary>
  Private Sub cmdPlist_Click(ByRef Index As Short)
    
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    
    With PL1
      .DBClasse = CR77LibLogin.HSIS.BDClasse
      .DBConexao = CR77LibLogin.HSIS.BDConexao
      .Tipo = CRPLst80.crEnumTipoPickList.crPLTbl
      .Indice = Index
    
      Select Case Index
          
        Case 0
  
          .Titulo = "Tipos de Questão"
          .Campo1 = "atqTipoQuestao"
          .Campo2 = "atqDenominacao"
          .TituloCol1 = "Código"
          .TituloCol2 = "Denominação"
          .Sql = "TRN_AVALREACAO_TPQUESTAO"
          .SqlOrdCod = "ORDER BY atqTipoQuestao ASC"
          .SqlOrdAlfa = "ORDER BY atqDenominacao ASC"
          
        Case 1
      
          .Titulo = "Grupos de Questões"
          .Campo1 = "qgrCodGrupo"
          .Campo2 = "qgrDenominacao"
          .TituloCol1 = "Código"
          .TituloCol2 = "Denominação"
          .Sql = "TRN_QUESTAO_GRUPO"
          .SqlOrdCod = "ORDER BY qgrCodGrupo ASC"
          .SqlOrdAlfa = "ORDER BY qgrDenominacao ASC"
          
      End Select
    
      .Ativa()
    
    End With
    
  End Sub

  Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
    
    On Error GoTo Erros

    Dim lsBuffer As String = ""
  
    Select Case button.Key
  
      Case "SAI"
    
        VBLibrary.VB6Methods.Unload6(Me)
        Exit Sub
                
      Case "INCLUI"
        
        ' Each protected action checks the user's privilege against lsUsrPrivInd and silently does
        ' nothing when denied.
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
          Exit Sub
        End If
          
        lfModoEdicao = 1
        frEdicao.Enabled = True
        frEdicao.Caption = "Inclusão"
        txNroQuestao.Enabled = True
        cmdPlist(0).Enabled = True
        ' The number box stays editable in inclusion mode, so the suggested number can be
        ' overwritten.
        txNroQuestao.Text = oQst.ProximoRegistro()
        txTpQuestao.Text = ""
        txTextoQuestao.Text = ""
        txCodGrupo.Text = ""
        lblGrupo.Caption = ""
        txNroQuestao.SetFocus()
        CRTBAR1.CR_SetBarra("20221")
      
      Case "EXCLUI"
        
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then
          Exit Sub
        End If
                                  
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass      
        lsBuffer = "SELECT fadCodQuestao FROM TRN_AVALREACAO_FICHADET"
        ' Val then CLng turns non-numeric text into 0, so the query is always well formed.
        lsBuffer = lsBuffer & " WHERE fadCodQuestao = " & CStr(CLng(Val(txNroQuestao.Text)))
      
        ' When the question is used on an evaluation form, nothing is deleted; otherwise the user
        ' must confirm.
        If oModObj.CR_fNaoPodeExcluir(lsBuffer, "Ficha de Avaliação") Then
        
        ElseIf oErr.CR_Msg(12, 292, "Confirmação") = MsgBoxResult.Yes Then
        
          With oQst
            .CodQuestao = CShort(txNroQuestao.Text)
            .TipoQuestao = CShort(txTpQuestao.Text)
            .Exclui()
            If .Retorno = 0 Then
              ' Clearing the screen happens only on a successful delete; the hourglass is reset at
              ' Saida either way.
              CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBLimpar)
            End If
          End With
    
        End If
      
      Case "SALVA"
               
        ' Inclusion privilege is checked for both new and edited questions.
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
          Exit Sub
        End If

        ' Checks run in this order and stop at the first failure, focusing the offending control;
        ' a missing group focuses the group picklist button because the group comes from the
        ' picklist.
        If Not VBLibrary.VB6Methods.IsNumeric6(txNroQuestao.Text) Then
                        
          oErr.CR_Msg(168, 16, "Crítica")
          txNroQuestao.SetFocus()
          Exit Sub
          
        End If
        
        If Trim(txTextoQuestao.Text) = "" Then
                        
          oErr.CR_Msg(152, 16, "Crítica")
          txTextoQuestao.SetFocus()
          Exit Sub
          
        End If
        
        If Not VBLibrary.VB6Methods.IsNumeric6(txTpQuestao.Text) Then
                        
          oErr.CR_Msg(487, 16, "Crítica")
          txTpQuestao.SetFocus()
          Exit Sub
          
        End If
        
        If Trim(txCodGrupo.Text) = "" Then
                        
          oErr.CR_Msg(24, 16, "Crítica")
          cmdPlist(1).SetFocus()
          Exit Sub
          
        End If
        
        With oQst
          
          .CodQuestao = CShort(txNroQuestao.Text)
          .TipoQuestao = CShort(txTpQuestao.Text)
          ' Text is split at 250 characters, e.g. 300 characters give 250 in Texto and 50 in
          ' Texto1; the grid shows them joined again.
          .Texto = Strings.Left(txTextoQuestao.Text, 250)
          .Texto1 = Mid(txTextoQuestao.Text, 251)
          .CodGrupo = txCodGrupo.Text
          Dim lfExiste As Boolean = .BuscaChave()
          .Salva(lfModoEdicao)
          
          ' A Retorno above 2 is shown as a message code and the screen is kept; 0 clears the
          ' screen, while 1 or 2 leave it as it is.
          If .Retorno > 2 Then
            
            oErr.CR_Msg(.Retorno, 16, "Salva")
            Exit Sub
            
          Else
            
            If .Retorno = 0 Then
              CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBLimpar)
            End If
            
          End If
          
        End With
          

      Case "CANCELA"
              
        ' Cancelling drops the mode, empties the fields and reloads the grid, which also resets
        ' the toolbar.
        lfModoEdicao = 0
        sSetTela(False)
        sCarregaQuestoes()
          
    End Select
  
Saida:

    ' Every case except SAI ends here, so the hourglass set by EXCLUI is always reset, including
    ' after an error.
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Erros:

    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume Saida

  End Sub

  Private Sub Form_Load() Handles MyBase.Load

    setaHelpContextID(Me)
    Me.Icon = FMDI.Icon
    Me.Top = 45
    Me.Left = 45
  
    ' Privilege indicator used by every check in CRTBAR1_Clicado.
    lsUsrPrivInd = T_TRN.T_Priv.AvalReacQst
  
    CRTBAR1.CR_SetBarra("10222")
    
    With oQst
      ' oQst must have its connection before any call, since the first load runs at the end of
      ' this method.
      .BD = HSIS.BDConexao
      .TipoBanco = HSIS.BDClasse
    End With
    
    lblGrupo.Caption = ""
    
    With grQuest
      
      .Cols = 4
      .Rows = CInt(.Height / 230) 'Nome das colunas
      
      .Row = 0
      
      .Col = 0
      .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
      .ColWidth(0) = 450
      .Text = "Q#"
      
      .Col = 1
      .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
      .ColWidth(1) = 650
      .Text = "Tipo"
      
      .Col = 2
      .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
      .ColWidth(2) = 650
      .Text = "Grupo"
      
      .Col = 3
      .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
      .ColWidth(3) = .Width - 1415
      .Text = "Grupo/Texto da Questão"
  
    End With
    
    chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
    ' Called directly so the caption and first load happen even when the assignment above raises
    ' no Click.
    chkOrdem_Click()
    
  End Sub

  Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

    ' An enabled Save means unsaved edits; answering Yes saves and cancels this close, so the user
    ' must close again, while No lets the form close and drops the edits.
    If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalvar) Then
 
      If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar)
        Cancel = -1
      End If

    End If

  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    On Error Resume Next
  End Sub

  Private Sub grQuest_Click() Handles grQuest.Click
    
    With grQuest
    
      .Col = 0
      ' Group header rows and blank filler rows have no Q#, so clicking them clears the screen.
      If .Text = "" Then
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBLimpar)
        Exit Sub
      End If
  
      ' Filling the boxes under lfLoading keeps Save disabled until the user changes something.
      lfLoading = True
      txNroQuestao.Text = .Text
      .Col = 1
      txTpQuestao.Text = .Text
      .Col = 2
      txCodGrupo.Text = .Text
      lblGrupo.Caption = oTRNObj.TRN_fGetNomeGrupoQuestao(txCodGrupo.Text)
      .Col = 3
      txTextoQuestao.Text = .Text
            
      .Col = 0
      ' Selects the whole row from column 0 to the last, so the clicked line is highlighted.
      .ColSel = .Cols - 1
      lfLoading = False
      
    End With
    
    frEdicao.Enabled = True
    frEdicao.Caption = "Edição"
    ' The number is the record's key, so it is locked while editing.
    txNroQuestao.Enabled = False
    cmdPlist(0).Enabled = False
    lfModoEdicao = 2
    CRTBAR1.CR_SetBarra("20121")
    
  End Sub

  Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
    
    ' A False Status means the picklist was closed without a choice, so the fields are kept;
    ' filling them here enables Save through their Change handlers.
    If Status Then
      If Indice = 0 Then
        txTpQuestao.Text = PL1.Retorno1
      Else
        txCodGrupo.Text = PL1.Retorno1
        lblGrupo.Caption = PL1.Retorno2
      End If
    End If
    
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
  
  End Sub

  Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
    
    oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    
  End Sub

  Private Sub txCodGrupo_Change() Handles txCodGrupo.Change
    
    ' The same rule applies to each of the four edit boxes: only user edits turn Save on.
    If Not lfLoading Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crBotaoAtivo)
    End If
    
  End Sub

  Private Sub txNroQuestao_Change() Handles txNroQuestao.Change
    
    If Not lfLoading Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crBotaoAtivo)
    End If
    
  End Sub

  Private Sub txNroQuestao_KeyPress(ByRef KeyAscii As Short) Handles txNroQuestao.KeyPress
    
    ' Pressing Enter only checks the number is numeric and keeps focus there if it is not; SALVA
    ' repeats the check.
    If KeyAscii = System.Windows.Forms.Keys.Enter Then
      If Not VBLibrary.VB6Methods.IsNumeric6(txNroQuestao.Text) Then
        
        oErr.CR_Msg(168, 16, "Crítica")
        txNroQuestao.SetFocus()
              
      End If
    End If
    
  End Sub

  Private Sub txTextoQuestao_Change() Handles txTextoQuestao.Change
    
    If Not lfLoading Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crBotaoAtivo)
    End If
    
  End Sub

  Private Sub txTpQuestao_Change() Handles txTpQuestao.Change
    
    If Not lfLoading Then
      CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crBotaoAtivo)
    End If
    
  End Sub

End Class
