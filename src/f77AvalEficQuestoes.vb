' Maintains the evaluation questions: a grid lists the questions read through oQst, and the
' toolbar runs insert, delete, save and cancel against the same object. Clicking a grid row copies
' its cells into the edit fields and enters edit mode, while INCLUI enters insert mode with the
' next number oQst offers. lfModoEdicao carries the mode into oQst.Salva, and lfLoading silences
' the change handlers that enable Save while code fills the fields. A successful save or delete
' clicks Cancel, which clears the edit area and reloads the grid. Form_Load must give oQst its
' connection before it triggers the first load.
Imports VBLibrary

Friend Class f77AvalEficQuestoes
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' One object serves as the record to save or delete and as the cursor for the grid load, so
    ''' loading the grid overwrites any field values set on it earlier.
    ''' </summary>
    Dim oQst As New NorlaVia.o77AvalEficQuestoes

    ''' <summary>
    ''' 0 when idle (after Cancel), 1 for insert (INCLUI), 2 for edit (grid click); passed to Salva
    ''' and used to pick the audit text.
    ''' </summary>
    Dim lfModoEdicao As Short
    ''' <summary>
    ''' True while code writes into the edit fields, so their Change handlers do not enable the Save
    ''' button.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' Set in Form_Load; the INCLUI, EXCLUI and SALVA branches each check it before doing anything.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    Public cmdPlist As VB6ControlArray(Of VB6CommandButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPlist_001, cmdPlist_000})
        Me.ObjectIsInitializing = False
    End Sub

Private Sub chkOrdem_Click() Handles chkOrdem.Click
    ' The caption names the order now in use: unchecked means numeric (OrdemSet 0), checked means
    ' alphabetical (OrdemSet 1). Each toggle reloads the grid.
    If (chkOrdem.Value = VBRUN.CheckBoxConstants.vbUnchecked) Then
        chkOrdem.Caption = "Ordem Numérica"
    Else
        chkOrdem.Caption = "Ordem Alfabética"
    End If
    sCarregaQuestoes()
End Sub

''' <summary>
''' Only False clears anything; a True argument leaves the screen as it is.
''' </summary>
Private Sub sSetTela(pModo As Boolean)

    lfLoading = True

    If pModo = False Then
        txNroQuestao.Text = ""
        txTpQuestao.Text = ""
        txTextoQuestao.Text = ""
        txCodGrupo.Text = ""
        lblGrupo.Caption = ""
        frEdicao.Enabled = False
        frEdicao.Caption = "<>"
        ' The question-type button stays disabled outside insert mode.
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

    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

    With grQuest
        ' Setting Rows to 1 drops the old data and keeps the header row; the grid is then regrown
        ' to fill its height at 230 twips a row, e.g. a height of 4600 gives 20 rows. Rows left
        ' empty have no Q#, so clicking them cancels.
        .Rows = 1
        .Rows = CInt(.Height / 230)
    End With

    With oQst
        .TotalSet = True
        .OrdemSet = If(chkOrdem.Value = VBRUN.CheckBoxConstants.vbUnchecked, 0, 1)
        .MontaSet()
        liLinha = 1
        ' Retorno is 0 while a record is current; LeProximo moves to the next one and ends the
        ' loop once Retorno changes.
        Do While .Retorno = 0
            ' Room for a group row and its first question.
            If liLinha + 1 > grQuest.Rows - 1 Then grQuest.Rows = liLinha + 2
            grQuest.Row = liLinha
            ' A header row is written whenever the group differs from the previous record's. With
            ' group A holding Q1 and Q2 and group B holding Q3, rows 1 to 5 hold A, Q1, Q2, B, Q3.
            ' A group that comes back later gets another header.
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
            ' Rejoins the two parts that SALVA splits at 250 characters.
            grQuest.Text = .Texto & .Texto1
            liLinha = liLinha + 1
            .LeProximo()
        Loop
    End With

    CRTBAR1.CR_SetBarra("10222")

Sai_Carga:
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Erro_Carga:
    ' Reports the error, then Resume restores the normal mouse pointer.
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição das Questões")
    Resume Sai_Carga

End Sub

''' <summary>
''' Paints every column of the current Row and leaves Col on the last column.
''' </summary>
Private Sub PintaLinha()
    Dim vCol As Integer
    With grQuest
        For vCol = 0 To .Cols - 1
            .Col = vCol
            .CellBackColor = VB6Support.FromOleColor6(&H80FF80)
        Next
    End With
End Sub

Private Sub cmdPlist_Click(ByRef Index As Short)

    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
    With PL1
        .DBClasse = CR77LibLogin.HSIS.BDClasse
        .DBConexao = CR77LibLogin.HSIS.BDConexao
        .Tipo = CRPLst80.crEnumTipoPickList.crPLTabela
        ' Indice comes back in PL1_Change, so the result lands in the field that belongs to the
        ' button pressed. The hourglass is reset there or in PL1_TrapError.
        .Indice = Index
        Select Case Index
            Case 0
                .Titulo = "Tipos de Questão"
                .Campo1 = "etqTipoQuestao"
                .Campo2 = "etqDenominacao"
                .TituloCol1 = "Código"
                .TituloCol2 = "Denominação"
                .Sql = "TRN_AVALEFIC_TPQUESTAO"
                .SqlOrdCod = "ORDER BY etqTipoQuestao ASC"
                .SqlOrdAlfa = "ORDER BY etqDenominacao ASC"

            Case 1
                .Titulo = "Grupos de Questões"
                .Campo1 = "egrCodGrupo"
                .Campo2 = "egrDenominacao"
                .TituloCol1 = "Código"
                .TituloCol2 = "Denominação"
                .Sql = "TRN_QUESTAOAVAL_GRUPO"
                .SqlOrdCod = "ORDER BY egrCodGrupo ASC"
                .SqlOrdAlfa = "ORDER BY egrDenominacao ASC"

        End Select
        .Ativa()
    End With

End Sub

Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado

    On Error GoTo Erro_CRTBAR1_Clicado

    Dim lsSql As String = ""

    Select Case button.Key
        '.-----------------------------------------------------------
        ' Sair
        '.-----------------------------------------------------------
        Case "SAI"
            VB6Methods.Unload6(Me)
            Exit Sub

            '.-----------------------------------------------------------
            ' Incluir
            '.-----------------------------------------------------------
        Case "INCLUI"

            ' Without the privilege the branch exits and leaves mode and fields unchanged.
            If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAdicao, 0) = False Then
                Exit Sub
            End If

            lfModoEdicao = 1 ' Inclusão

            frEdicao.Enabled = True
            frEdicao.Caption = "Inclusão"
            txNroQuestao.Enabled = True
            cmdPlist(0).Enabled = True

            txNroQuestao.Text = CStr(oQst.ProximoRegistro)

            txTpQuestao.Text = ""
            txTextoQuestao.Text = ""
            txCodGrupo.Text = ""
            lblGrupo.Caption = ""

            txNroQuestao.SetFocus()
            CRTBAR1.CR_SetBarra("20221")

            '.-----------------------------------------------------------
            ' Excluir
            '.-----------------------------------------------------------
        Case "EXCLUI"

            If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) = False Then
                Exit Sub
            End If

            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

            lsSql = "SELECT efdCodQuestao FROM TRN_AVALEFIC_FICHADET"
            ' Val then CInt turns non-numeric text into 0, so the query still runs. Any form
            ' detail row that uses the question blocks the delete.
            lsSql = lsSql & " WHERE efdCodQuestao=" & CStr(CInt(Val(txNroQuestao.Text)))
            If oModObj.CR_fNaoPodeExcluir(lsSql, "Ficha de Entrevista de Admissão") Then
                GoTo Sair_CRTBAR1_Clicado
            End If

            If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                GoTo Sair_CRTBAR1_Clicado
            End If

            With oQst
                ' CShort raises an error on non-numeric text, and the handler at the end of the
                ' method reports it.
                .CodQuestao = CShort(txNroQuestao.Text)
                .TipoQuestao = CShort(txTpQuestao.Text)
                .Exclui()

                If .Retorno = 0 Then
                    oAudit.CR_Registra("Aval. Eficácia Treinamento/Cadastro de Questões/Exclui/Questão:" & txNroQuestao.Text)
                    ' Clicking Cancel resets the mode, clears the fields and reloads the grid, so
                    ' the deleted row disappears.
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                End If
            End With

            '.-----------------------------------------------------------
            ' Salva
            '.-----------------------------------------------------------
        Case "SALVA"

            ' Saving checks the add privilege for both insert and edit.
            If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAdicao, 0) = False Then
                Exit Sub
            End If

            If VB6Methods.IsNumeric6(txNroQuestao.Text) = False Then
                oErr.CR_Msg(168, 16, "Crítica")
                txNroQuestao.SetFocus()
                Exit Sub
            End If

            If Trim(txTextoQuestao.Text) = "" Then
                oErr.CR_Msg(152, 16, "Crítica")
                txTextoQuestao.SetFocus()
                Exit Sub
            End If

            If VB6Methods.IsNumeric6(txTpQuestao.Text) = False Then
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
                ' The text is stored in two parts: 300 characters become 250 in texto and 50 in
                ' texto1, and text of 250 characters or fewer leaves texto1 empty.
                .texto = Microsoft.VisualBasic.Left(txTextoQuestao.Text, 250)
                .texto1 = Mid(txTextoQuestao.Text, 251)
                .CodGrupo = txCodGrupo.Text

                If .BuscaChave() Then
                End If

                .Salva(lfModoEdicao)
                ' Codes above 2 are shown as a message number. Codes 1 and 2 show nothing and
                ' leave the form in its current mode.
                If .Retorno > 2 Then
                    oErr.CR_Msg(.Retorno, 16, "Salva")
                    Exit Sub
                End If

                If .Retorno = 0 Then
                    oAudit.CR_Registra("Aval. Eficácia Treinamento/Cadastro de Questões/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Questão: " & txNroQuestao.Text)
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                End If
            End With

            '.-----------------------------------------------------------
            ' Cancela
            '.-----------------------------------------------------------
        Case "CANCELA"
            lfModoEdicao = 0
            ' Passing False clears the edit area with lfLoading set, so Save is not re-enabled.
            sSetTela(False)
            sCarregaQuestoes()
    End Select

Sair_CRTBAR1_Clicado:
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Erro_CRTBAR1_Clicado:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume Sair_CRTBAR1_Clicado

End Sub

Private Sub Form_Load() Handles MyBase.Load


    setaHelpContextID(Me)
    Me.Icon = CR77LibView.FMDI.Icon
    Me.Top = 45
    Me.Left = 45
    lsUsrPrivInd = T_TRN.T_Priv.AvalEficQst

    ' Sets the toolbar to the same state the grid load leaves it in.
    CRTBAR1.CR_SetBarra("10222")

    With oQst
        .BD = CR77LibLogin.HSIS.BDConexao
        .TipoBanco = CR77LibLogin.HSIS.BDClasse
    End With

    lblGrupo.Caption = ""

    With grQuest
        .Cols = 4
        ' Gives the grid as many rows as fit its height, as the load does.
        .Rows = CInt(.Height / 230)

        .Row = 0

        'Primeira coluna        
        .Col = 0
        .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        .ColWidth(0) = 450
        .Text = "Q#"

        'Segunda coluna
        .Col = 1
        .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        .ColWidth(1) = 650
        .Text = "Tipo"

        'Terceira coluna
        .Col = 2
        .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        .ColWidth(2) = 650
        .Text = "Grupo"

        'Quarta coluna
        .Col = 3
        .FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        ' The last column takes the grid width minus 1415 twips.
        .ColWidth(3) = CInt(.Width - 1415)
        .Text = "Grupo/Texto da Questão"

    End With


    chkOrdem.Value = VBRUN.CheckBoxConstants.vbUnchecked
    ' Setting Value directly is not relied on here; the explicit call sets the caption and
    ' performs the first grid load.
    Call chkOrdem_Click()

End Sub

Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

    ' An enabled Save button means unsaved edits. Answering Yes saves and cancels the unload, so
    ' the user must close again; No lets the form close.
    If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalva) Then
        If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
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
        ' Group header rows and blank rows have no Q#, so clicking them resets the screen.
        If .Text = "" Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
        Else
            lfLoading = True
            txNroQuestao.Text = .Text
            .Col = 1
            txTpQuestao.Text = .Text
            .Col = 2
            txCodGrupo.Text = .Text
            ' The group name is looked up by code rather than read from the grid.
            lblGrupo.Caption = oModObj.CR_fGetNomeGrupoQuestaoAvalEfic(txCodGrupo.Text)
            .Col = 3
            ' Column 3 holds the rejoined full text, so the editor gets both parts.
            txTextoQuestao.Text = .Text
            .Col = 0
            ' Selects from column 0 to the last column to highlight the whole row.
            .ColSel = .Cols - 1
            lfLoading = False

            frEdicao.Enabled = True
            frEdicao.Caption = "Edição"
            ' The number is the key and cannot be changed while editing.
            txNroQuestao.Enabled = False
            cmdPlist(0).Enabled = False
            lfModoEdicao = 2 'Edição
            CRTBAR1.CR_SetBarra("20121")
        End If
    End With
End Sub

Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

    ' Status False means nothing was picked; the pointer is still reset below.
    If Status Then
        If Indice = 0 Then
            ' Index 0 fills the question type; any other index fills the group code and name.
            txTpQuestao.Text = PL1.Retorno1
        Else
            txCodGrupo.Text = PL1.Retorno1
            lblGrupo.Caption = PL1.Retorno2
        End If
    End If

    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

End Sub

Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
    oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
End Sub


private sub txCodGrupo_Change() Handles txCodGrupo.Change
	' The four text-box Change handlers share this rule: only user edits enable Save.
	If lfLoading = False Then
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
	End If
end sub

private sub txNroQuestao_Change() Handles txNroQuestao.Change
	If lfLoading = False Then
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
	End If
end sub

Private Sub txNroQuestao_KeyPress(ByRef KeyAscii As Short) Handles txNroQuestao.KeyPress
    ' Enter only warns about a non-numeric number; SALVA repeats the check before saving.
    If KeyAscii = 13 Then
        If VB6Methods.IsNumeric6(txNroQuestao.Text) = False Then
            oErr.CR_Msg(168, 16, "Crítica")
            txNroQuestao.SetFocus()
        End If
    End If
End Sub

private sub txTextoQuestao_Change() Handles txTextoQuestao.Change
	If lfLoading = False Then
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
	End If
end sub

private sub txTpQuestao_Change() Handles txTpQuestao.Change
	If lfLoading = False Then
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
	End If
end sub
End Class
