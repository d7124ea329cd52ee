' Edits a single location record: on load it either clears the fields for a new entry or reads the
' location whose code is in T_TRN.T_locCodLocal through oLocal and shows it. Typing in a text
' field moves lfModoEdicao from 0 (viewing) to 2 (edited), unless an insert is under way (1), and
' enables Save and Cancel; lfLoading keeps programmatic fills from doing this. Save validates the
' fields, copies them into oLocal and calls Salva with the current mode. On success it logs an
' audit entry and reloads the record through sMostraTela(3). Closing with unsaved work asks
' whether to save first, and unloading also unloads fLocalDados.
Imports CRToolBar80

Partial Class fLocalEdita
#Region "Variaveis de Controle de Fluxo"
   Dim lfCancela As Short
#End Region

#Region "Variaveis de Trabalho"
   Dim lsUsrPrivInd       As String = ""
   Dim lsCdLocAnt         As String = ""

   '-- Status do Formulario
   Dim lfModoEdicao As Short
   ''' <summary>
   ''' Either Inclui or Edita; it becomes part of the audit text after a successful save and
   ''' switches to Edita once an inserted record has been saved.
   ''' </summary>
   Dim lsModoEdicao As String = ""
   Dim lfTbVz As Short
   ''' <summary>
   ''' True while sMostraTela fills the fields, so the Change handlers do not mark the record as
   ''' edited.
   ''' </summary>
   Dim lfLoading As Short
   '-- Variaveis de Conexao com Objetos de Negocio
   Dim oLocal As New NorlaVia.oLocal
#End Region

#Region "Tratamento do Formulário"

    Private Sub cmdDadosLocal_Click() Handles cmdDadosLocal.Click

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Opens fLocalDados modally (first argument 1), so the hourglass stays until that form
        ' closes; the button is enabled only for locations whose Interno value is non-zero.
        My.Forms.fLocalDados.Show(1, Nothing)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub


   Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

      On Error GoTo TBClickErr

      Select Case button.Key
         '-- Desvia a execucao dependendo do botao clicado

         Case "SAI"
            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub

         ' These keys take no action on this form.
         Case "INCLUI", _
              "EDITA", _
              "EXCLUI"

         Case "SALVA"
            ' Requires the edit privilege from the privilege string read in Form_Load; without it
            ' Save returns silently.
            If Not (CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0)) Then
               Exit Sub
            End If

            ' Mode 0 means nothing was inserted or changed, so there is nothing to save.
            If lfModoEdicao = 0 Then
               Exit Sub
            End If

            '-- Verifica preenchimento Codigo
            If VBLibrary.VB6Methods.Len6(txCdLocal.Text) = 0 Then
               oErr.CR_Msg(405, 16, "Crítica")
               txCdLocal.SetFocus()
               Exit Sub
            End If

            '-- Verifica preenchimento Denominacao
            If Trim(txDenom.Text) = "" Then
               oErr.CR_Msg(406, 16, "Crítica")
               txDenom.SetFocus()
               Exit Sub
            End If

            '-- Verifica preenchimento Area
            If Trim(txArea.Text) = "" Then
                ' A blank area is saved as 0, and capacity and cost below get the same default, so
                ' only non-numeric text is rejected.
                txArea.Text = 0
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(txArea.Text) Then
                oErr.CR_Msg(168, 16, "Crítica")
                txArea.SetFocus()
                Exit Sub
            End If

            '-- Verifica preenchimento Capacidade
            If Trim(txCapacid.Text) = "" Then
                txCapacid.Text = 0
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(txCapacid.Text) Then
                oErr.CR_Msg(168, 16, "Crítica")
                txCapacid.SetFocus()
                Exit Sub
            End If

            '-- Verifica preenchimento Custo
            If Trim(txCusto.Text) = "" Then
                txCusto.Text = 0
            End If

            If Not VBLibrary.VB6Methods.IsNumeric6(txCusto.Text) Then
                oErr.CR_Msg(168, 16, "Crítica")
                txCusto.SetFocus()
                Exit Sub
            End If

            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            With oLocal

                '-- Entrada Escalar de Dados do Local
                .CodLocal = txCdLocal.Text
                ' Storing the code in T_TRN is what lets sMostraTela(3) reload the record just
                ' saved, including a newly inserted one.
                T_TRN.T_locCodLocal = txCdLocal.Text
                .Denominacao = txDenom.Text
                .Area = CSng(txArea.Text)
                ' CShort raises an overflow for capacities outside the Short range, which ends in
                ' TBClickErr rather than in a validation message.
                .Capacidade = CShort(txCapacid.Text)
                .Custo = CDbl(txCusto.Text)
                ' A checked first option stores 0 and anything else stores 1; sMostraTela maps the
                ' value back the same way.
                .Interno = If(optLocal(0).Value, 0, 1)
                .Observacao = txObserv.Text

                '-- Chamada da Rotina de Salvamento no Banco de Dados
                .Salva(lfModoEdicao)

                ' A Retorno above 2 is shown as a message number and 0 means success; 1 or 2 is
                ' handed to the toolbar's Cancel button.
                If .Retorno > 2 Then
                    oErr.CR_Msg(.Retorno, 16, "Salva")
                    GoTo TBClickFim
                ElseIf .Retorno = 0 Then
                    oAudit.CR_Registra("Local/" & lsModoEdicao & "/Local:" & txCdLocal.Text)
                    ' After a successful insert the form continues in edit mode, and
                    ' sMostraTela(3) clears the mode and reloads the saved values.
                    lsModoEdicao = "Edita"
                    sMostraTela(3)
                Else
                    Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                End If

            End With

         Case "CANCELA"
            '-- Cancela a inclusao, voltando ao estado da ultima pesquisa

            If lfModoEdicao = 1 Then
               '-- Sai, se estiver incluindo
               lfModoEdicao = 0
               ' While inserting, Cancel closes the form; the mode is cleared first so
               ' Form_QueryUnload does not offer to save.
               VBLibrary.VB6Methods.Unload6(Me)
               Exit Sub
            Else
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, (crEnumTBBotaoStatus.crTBDesabilitado))
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDesabilitado)
                ' Reloading the stored record overwrites the edited fields; lfLoading stops the
                ' reload from marking them as edited again, and the mode is cleared afterwards.
                sMostraTela(0)
                lfModoEdicao = 0
            End If
    End Select

' Common exit that restores the cursor set to hourglass before saving.
TBClickFim:
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

TBClickErr:
    ' Any runtime error in the handler, such as a failed conversion, is reported, and execution
    ' then resumes at TBClickFim.
    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume TBClickFim
End Sub

   Private Sub Form_Load() Handles MyBase.Load

      setaHelpContextID(Me)
      Me.Icon = FMDI.Icon
      ' Centres the form inside the FMDI window.
      Me.Top = (FMDI.Height - Me.Height) / 2
      Me.Left = (FMDI.Width - Me.Width) / 2

      '-- Barra de Ferramentas
      CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
      CRTBAR1.CR_SetBarra("0002200")

      '-- Privilegios do Usuario
      lsUsrPrivInd = T_TRN.T_Priv.CadLocais

      ' oLocal needs its connection before sMostraTela below calls MontaSet.
      oLocal.BD = HSIS.BDConexao

      If T_TRN.T_locModoAbre = 1 Then 'Foi chamado para incluir
         sMostraTela(1)
         lsModoEdicao = "Inclui"
      Else
         sMostraTela(0)
         lsModoEdicao = "Edita"
      End If

   End Sub

   Private Sub Form_QueryUnload(ByRef Cancel As Short, _
                                ByRef UnloadMode As Short) Handles MyBase.QueryUnload

      ' Any non-zero mode (1 inserting, 2 edited) counts as unsaved work.
      If lfModoEdicao Then 'Se alterou os dados informa ao usuario e salva.
         If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", vbQuestion + vbYesNo, "Aviso") = vbYes Then
            Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
            ' The close is cancelled even when Save is clicked, so the form stays open; after a
            ' successful save the mode is 0 and closing again asks nothing. Answering No closes
            ' without saving.
            Cancel = True
         End If
      End If

   End Sub

   Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

      ' Errors from unloading the data form are ignored.
      On Error Resume Next

      '-- Descarrega o formulario de dados do local
      VBLibrary.VB6Methods.Unload6(My.Forms.fLocalDados)

   End Sub

#End Region

#Region "Funcoes Privadas"

   ''' <summary>
   ''' Mode 1 clears and unlocks the fields for a new entry and returns without reading anything.
   ''' Modes 0 and 3 both fall through to read the record for T_TRN.T_locCodLocal and show it
   ''' locked, and mode 3 also disables Save and Cancel and clears the mode. If MontaSet reports a
   ''' non-zero Retorno, the fields keep whatever they held.
   ''' </summary>
   Private Sub sMostraTela(ByVal pOper As Short)
       'pOper = Operação que esta sendo executada
       '        0: Consulta
       '        1: Inclusão
       '        3: Apresenta Local recem inserido

       On Error GoTo MostraErr

       Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

       Select Case pOper
           Case 1
               'Seta o botao de SALVA como habilitado
               CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBHabilitado)
               'Seta o botao de CANCELA como habilitado
               CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBHabilitado)

               'Seta editor de inclusao no ativo.
               lfModoEdicao = 1

               '-- Limpando campos para inclusao
               txCdLocal.Text = ""
               txDenom.Text = ""
               txArea.Text = ""
               txCapacid.Text = ""
               txCusto.Text = ""
               txObserv.Text = ""
               optLocal(0).Enabled = True
               optLocal(1).Enabled = True
               optLocal(0).Value = True
               txCdLocal.Enabled = True
               ' A record that does not exist yet has no extra data to open.
               cmdDadosLocal.Enabled = False

               txCdLocal.SetFocus()
               Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
               Exit Sub

        Case 3
            '-- Status para refletir os botoes clicados
            lfTbVz = 0
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBDesabilitado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDesabilitado)
            ' False converts to 0 in the Short field, the same value as mode 0.
            lfModoEdicao = False

       End Select

       ' Set before the fields are filled so their Change events do not switch the mode to 2.
       lfLoading = True

       With oLocal

           '-- Entrada Escalar do Codigo Local
           .CodLocal = T_TRN.T_locCodLocal

           '-- Entrada Definicao de Parametros de Montagem
           .TotalSet = False

           '-- Chamada da Rotina de Montagem.
           .MontaSet()

           '-- Verifica se a montagem teve sucesso.
           If .Retorno Then
           Else
               '-- Carga de Dados em Elementos de Tela
               txCdLocal.Text = .CodLocal

               '-- Exibicao de Informacoes
               txDenom.Text = .Denominacao
               ' The denomination is also copied to T_TRN.
               T_TRN.T_locDenominacao = txDenom.Text

               If .Interno = 0 Then
                    optLocal(0).Value = True
                    cmdDadosLocal.Enabled = False
               Else
                    optLocal(1).Value = True
                    cmdDadosLocal.Enabled = True
               End If

               ' Area is shown with four decimals and cost with two, both with thousands grouping;
               ' capacity is shown plain.
               txArea.Text = VBLibrary.VB6Methods.Format6(.Area, "#,##0.0000", 0, 0)
               txCapacid.Text = CStr(.Capacidade)
               txCusto.Text = VBLibrary.VB6Methods.Format6(.Custo, "#,##0.00", 0, 0)
               txObserv.Text = .Observacao

               ' The code and the internal/external choice can only be set while inserting.
               optLocal(0).Enabled = False
               optLocal(1).Enabled = False
               txCdLocal.Enabled = False
           End If

       End With

       lfLoading = False

       Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
       Exit Sub

    MostraErr:
        ' When the error handler returns 5, the failing statement is skipped and the display
        ' continues; otherwise the loading flag and cursor are reset before leaving.
        If oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela") = 5 Then
            Resume Next
        End If
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

#End Region

#Region "Eventos de Controles"

   Private Sub txArea_Change() Handles txArea.Change

      If lfLoading Then Exit Sub

      ' During an insert the mode stays 1, so Save still inserts; otherwise any edit marks the
      ' record as changed (2) and enables Save and Cancel. The other Change handlers below follow
      ' the same rule.
      If lfModoEdicao <> 1 Then
         lfModoEdicao = 2
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, (crEnumTBBotaoStatus.crTBHabilitado))
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBHabilitado)
      End If

   End Sub

   Private Sub txArea_KeyPress(ByRef KeyAscii As Short) Handles txArea.KeyPress

      ' Enter (13) is discarded.
      If KeyAscii = 13 Then
         KeyAscii = 0
      End If
      ' A typed period (46) becomes a comma (44), so typing 12.5 shows 12,5; the cost field does
      ' the same, but capacity does not.
      If KeyAscii = 46 Then
         KeyAscii = 44
      End If

   End Sub

   Private Sub txCapacid_Change() Handles txCapacid.Change

      If lfLoading Then Exit Sub

      If lfModoEdicao <> 1 Then
         lfModoEdicao = 2
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, (crEnumTBBotaoStatus.crTBHabilitado))
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBHabilitado)
      End If

   End Sub

   Private Sub txCapacid_KeyPress(ByRef KeyAscii As Short) Handles txCapacid.KeyPress

      ' Only Enter is discarded here, since capacity is converted with CShort and gets no decimal
      ' mapping.
      If KeyAscii = 13 Then
         KeyAscii = 0
      End If

   End Sub

   Private Sub txCusto_Change() Handles txCusto.Change

      If lfLoading Then Exit Sub

      If lfModoEdicao <> 1 Then
         lfModoEdicao = 2
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, (crEnumTBBotaoStatus.crTBHabilitado))
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBHabilitado)
      End If

   End Sub
   
   Private Sub txCusto_KeyPress(ByRef KeyAscii As Short) Handles txCusto.KeyPress

      If KeyAscii = 13 Then
         KeyAscii = 0
      End If
      If KeyAscii = 46 Then
         KeyAscii = 44
      End If

   End Sub

   ''' <summary>
   ''' Reformats a numeric cost with grouping and two decimals when the field loses focus;
   ''' non-numeric text is left for Save to reject.
   ''' </summary>
   Private Sub txCusto_LostFocus() Handles txCusto.LostFocus

      If VBLibrary.VB6Methods.IsNumeric6(txCusto.Text) Then
            txCusto.Text = VBLibrary.VB6Methods.Format6(txCusto.Text, "#,##0.00", 0, 0)
      End If

   End Sub

   Private Sub txDenom_Change() Handles txDenom.Change

      If lfLoading Then Exit Sub

      If lfModoEdicao <> 1 Then
         lfModoEdicao = 2
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, (crEnumTBBotaoStatus.crTBHabilitado))
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBHabilitado)
      End If

   End Sub

   Private Sub txObserv_Change() Handles txObserv.Change

      If lfLoading Then Exit Sub

      ' Same rule as for area: an edit outside an insert sets mode 2.
      If lfModoEdicao <> 1 Then
         lfModoEdicao = 2
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, (crEnumTBBotaoStatus.crTBHabilitado))
         Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBHabilitado)
      End If

   End Sub
#End Region
End Class
