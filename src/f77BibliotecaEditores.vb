''' <summary>
''' Maintains the library's publisher records: a tree lists each code and name read through the
''' shared oEditor object, and toolbar buttons drive inclusion, editing, deletion, saving,
''' cancelling and printing. Clicking a tree node copies its stored code into txCdEditor, and
''' sMostraTela reads that one record into the text boxes. Saving and deleting write the text boxes
''' back through the same object and press toolbar button 7 when Retorno is zero. lfModoEdicao
''' carries the current mode into Salva and the close prompt, while lfLoading mutes the Change
''' handlers during programmatic fills. Form_Load must give oEditor its connection and schema before
''' the first sCarregaEditores call.
''' </summary>
Friend Class f77BibliotecaEditores
   Inherits VBLibrary.VB6Form

   ''' <summary>
   ''' Form_Load replaces this instance with a fresh one before setting its preview, and Form_Unload
   ''' releases it.
   ''' </summary>
   Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

   ''' <summary>
   ''' One object serves listing, single reads, saves and deletes, so its CodEditor, Nome, Endereco
   ''' and Retorno always reflect whichever call ran last.
   ''' </summary>
   Dim oEditor As New oEditor
   Dim lfModoEdicao As Short   '0=Consulta; 1=Inclusao; 2=Alteracao
   ''' <summary>
   ''' Raised while code writes the text boxes so txDenom_Change and txEndereco_Change leave the
   ''' toolbar alone.
   ''' </summary>
   Dim lfLoading As Boolean
   ''' <summary>
   ''' Filled in Form_Load and passed to every privilege check below.
   ''' </summary>
   Dim lsUsrPrivInd As String = ""

   ''' <summary>
   ''' Dispatches on the button key; any runtime error shows a message, and Resume Fim_Sub then
   ''' restores the normal cursor.
   ''' </summary>
   Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
      On Error GoTo Form_Load_Error
      Dim lsCmdSQL As String = ""

      Select Case button.Key

         Case "SAI"
            Call Unload6(Me)
            Exit Sub

         Case "INCLUI"
            If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
               Exit Sub
            End If
            ' Only inclusion enables the code box; EDITA leaves it as it was, and sLimpaTela
            ' disables it.
            lfModoEdicao = 1
            frEditor.Enabled = True
            txCdEditor.Enabled = True
            txCdEditor.SetFocus()
            Call CRTBAR1.CR_SetBarra("2221102")


         Case "EDITA"
            frEditor.Enabled = True
            lfModoEdicao = 2
            ' Editing has no privilege check here and rereads the record whose code is in
            ' txCdEditor.
            Call sMostraTela()
            Call CRTBAR1.CR_SetBarra("2222102")

         Case "EXCLUI"
            If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then
               Exit Sub
            End If

            ' Deletion stops if any TRN_BIB_ACERVO row references this code; quotes are doubled so
            ' a code like O'X becomes O''X inside the literal.
            lsCmdSQL = "SELECT bibCodClassificacao FROM TRN_BIB_ACERVO"
            lsCmdSQL = lsCmdSQL & " WHERE bibCodEditor='" & Replace(txCdEditor.Text, "'", "''") & "'"

            If CR77Lib.oModObj.CR_fNaoPodeExcluir(lsCmdSQL, "Acervo") Then
               Exit Sub
            End If

            If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then '6 = vbYes
               Exit Sub
            End If
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            With oEditor
               .CodEditor = txCdEditor.Text
               .Exclui()
               '** retorno e os erros sao tratados no proprio bj
               If .Retorno = 0 Then
                  Call CRTBAR1.CR_ClicaBotao(CType(7, CRToolBar80.crEnumTBBotoes))
               End If
            End With


         Case "SALVA"

            ' The inclusion privilege is checked for saves in both inclusion and edit modes.
            If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then
               Exit Sub
            End If

            ' The code is checked only for length, while the name is trimmed first, so a name of
            ' spaces is rejected but a code of spaces is not.
            If Len6(txCdEditor.Text) = 0 Then
               Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
               txCdEditor.SetFocus()
               Exit Sub
            End If

            If Trim(txDenom.Text) = "" Then
               Call CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
               txDenom.SetFocus()
               Exit Sub
            End If

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            With oEditor
               .CodEditor = txCdEditor.Text
               .Nome = txDenom.Text
               .Endereco = txEndereco.Text
               ' Salva receives the mode set by INCLUI or EDITA.
               .Salva(lfModoEdicao)
               '** retorno e os erros sao tratados no proprio bj
               If .Retorno = 0 Then
                  Call CRTBAR1.CR_ClicaBotao(CType(7, CRToolBar80.crEnumTBBotoes))
               End If
            End With


         Case "CANCELA"
            ' Resets to query mode, rebuilds the tree and empties the text boxes.
            lfModoEdicao = 0
            Call sCarregaEditores()
            Call CRTBAR1.CR_SetBarra("1222201")
            Call sLimpaTela()
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault  'Hourglass

         Case "IMPRIME"
            'imprimir
            If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImpressao, 0) Then
               Exit Sub
            End If
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            ' Logs on with the shared connection's data source and credentials, passes the company
            ' name as a formula, and reports the report manager's own error code if Action(1)
            ' fails.
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

            Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtedit", False, 0)
            If Not Report1.Action(1) Then
               Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
            End If
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault  'Hourglass

      End Select

Fim_Sub:
      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault  'Hourglass
      Exit Sub

Form_Load_Error:
      Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
      Resume Fim_Sub

   End Sub

   Private Sub Form_Load() Handles Me.Load

      Call CR77Lib.setaHelpContextID(Me)
      Me.Top = 45
      Me.Left = 45
      Report1 = New CRRelMgr80.CRGerenciadorRelatorios
      Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Editores")
      Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
      Call CRTBAR1.CR_SetBarra("1222201")

      lsUsrPrivInd = T_TRN.T_Priv.BibEditor

      '** Estabelece conexao com o banco de dados atraves do objeto de acesso a dados
      oEditor.BD = HSIS.BDConexao
      oEditor.DBEsquema = I_sEsquema

      Call sCarregaEditores()

   End Sub

   Private Sub sCarregaEditores()
      On Error GoTo Form_Load_Error
      Dim iRc As Short

      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
      ' The tree is rebuilt from scratch each time, with a single root keyed "Root".
      TWEditor.Nodes.Clear()
      TWEditor.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
      TWEditor.Indentation = 2
      TWEditor.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
      TWEditor.ImageList = MDITrein.ImageList1


      Dim m As VBLibrary.VB6Node = TWEditor.Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Editores Existentes", 0, 0)
      m.Image = 24  'bmp de pasta
      m.Expanded = True

      With oEditor
         ' TotalSet True makes MontaSet open the whole set, and the loop reads until Retorno is
         ' nonzero; for code 12 named Alfa the child gets key "E12", text "12 - Alfa" and Tag
         ' "12".
         .TotalSet = True
         .MontaSet()
         Do Until .Retorno <> 0
            m = TWEditor.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "E" & .CodEditor, .CodEditor & " - " & .Nome, 0, 0)
            m.Tag = .CodEditor
            m.Image = 17
            m.Expanded = True
            .LeProximo()
         Loop
      End With
      ' A count above 1 means at least one publisher exists; Item(2) is the first child because
      ' the collection is 1-based and the root is item 1.
      If TWEditor.Nodes.Count > 1 Then
         TWEditor.SelectedItem = TWEditor.Nodes.Item(2)
      End If
      TWEditor.SetFocus()

Fim_Sub:

      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault  'Hourglass
      Exit Sub

Form_Load_Error:
      ' A handler result of 5 resumes at the statement after the failing one; any other result
      ' abandons the load.
      iRc = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
      Select Case iRc
         Case 5
            Resume Next
         Case Else
            Resume Fim_Sub
      End Select
   End Sub 'sCarregaEditores

   Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
      ' Any nonzero mode counts as editing; answering Yes presses button 6 and cancels the close,
      ' while No lets the form close unsaved.
      If lfModoEdicao Then
         If MsgBox6("Salva os dados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
            Call CRTBAR1.CR_ClicaBotao(CType(6, CRToolBar80.crEnumTBBotoes))
            Cancel = True
         End If
      End If
   End Sub

   Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
      On Error Resume Next
      Report1 = Nothing
   End Sub

   Private Sub sMostraTela()
      On Error GoTo Form_Load_Error

      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
      lfLoading = True

      With oEditor
         ' With TotalSet False, MontaSet reads only the record whose code was just set.
         .TotalSet = False
         .CodEditor = txCdEditor.Text
         .MontaSet()
         txCdEditor.Text = .CodEditor
         txDenom.Text = .Nome
         txEndereco.Text = .Endereco
      End With
      lfLoading = False

Fim_Sub:
      ' Cleared again here so an error midway cannot leave the Change handlers muted.
      lfLoading = False
      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault  'Hourglass
      Exit Sub

Form_Load_Error:
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
      Resume Fim_Sub

   End Sub

   Private Sub sLimpaTela()

      lfLoading = True
      txCdEditor.Text = ""
      txDenom.Text = ""
      txEndereco.Text = ""
      txCdEditor.Enabled = False
      lfLoading = False
   End Sub

   Private Sub TWEditor_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWEditor.NodeClick
      ' The root has no parent, so clicking it presses button 7 instead of loading a record.
      If Node.Parent Is Nothing Then
         Call CRTBAR1.CR_ClicaBotao(CType(7, CRToolBar80.crEnumTBBotoes))
         Exit Sub
      End If
      txCdEditor.Text = Node.Tag
      Call sMostraTela()
      Call CRTBAR1.CR_SetBarra("2112201")

   End Sub

   Private Sub txDenom_Change() Handles txDenom.Change
      ' Only typing by the user changes the toolbar; fills from sMostraTela and sLimpaTela run
      ' with lfLoading set.
      If Not lfLoading Then
         Call CRTBAR1.CR_SetBarra("2221102")
      End If
   End Sub

   Private Sub txEndereco_Change() Handles txEndereco.Change
      ' Same rule as txDenom_Change, applied to the address box.
      If Not lfLoading Then
         Call CRTBAR1.CR_SetBarra("2221102")

      End If
   End Sub
End Class
