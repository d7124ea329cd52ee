' Manages the numbered comments attached to one record, identified by company, course, event and
' ficha code taken from P_EmpCurso and T_TRN. Form_Load gives the oComent data object its
' connection, builds the grid header and calls sCarregaComents, which fills the grid by walking
' oComent's result set. Clicking a grid row copies that comment into the edit frame and sets
' update mode. The toolbar handler then inserts, updates or deletes through oComent using
' lfModoEdicao, and reloads the grid after each success. lfLoading keeps the Change handler from
' enabling Save and Cancel while a row is being copied in by code.
Imports VBLibrary

Friend Class fARFichaComents
    Inherits VBLibrary.VB6Form

    'Objeto de acesso ao BD
    Dim oComent As New oARFichaComents
    'Objeto de Controle de Privilégios de Usuário
    Dim lsUsrPrivInd As String = ""
    'Estado da tela: -1 - Nada, 0 - Leitura, 1 - Inclusão, 2 - Atualização, 3 - Exclusão.
    Dim lfModoEdicao As Short
    'Variável indicadora de carregamento de array
    Dim lfLoading As Boolean

    Private Sub sCarregaComents()
        On Error GoTo TrataErro

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Dropping to one row clears the old data rows and keeps only the header. The grid is then
        ' resized to fit its visible height, at 230 units per row: for example, a height of 2990
        ' gives 13 rows.
        grQuest.Rows = 1
        grQuest.Rows = CInt(Me.grQuest.Height / 230) '13

        With oComent
            .CodEmpresa = P_EmpCurso
            .CodCurso = T_TRN.T_arcCodCurso
            .CodEvento = T_TRN.T_arcCodEvento
            .CodFicha = T_TRN.T_arcCodFicha
            .TotalSet = True
            .OrdemSet = 0
            .MontaSet(0)
            Dim Seq As Short = 1
            ' Rows are filled while Retorno stays 0, starting at row 1 under the header, with
            ' LeProximo moving to the next record.
            Do While .Retorno = 0
                With grQuest
                    .Row = Seq : .Col = 0
                    .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = CStr(oComent.NroComentario)
                    .Col = 1
                    .Text = oComent.Comentario
                    Seq = Seq + 1
                    ' The grid grows one row at a time once the data outruns the visible rows.
                    ' With 13 rows, writing row 12 makes Seq 13, which is greater than 12, so Rows
                    ' becomes 14.
                    If Seq > .Rows - 1 Then .Rows = Seq + 1
                End With
                .LeProximo()
            Loop
        End With

TrataSaida:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' Any error is reported, and then the code resumes at TrataSaida so the hourglass pointer
        ' is always reset.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume TrataSaida

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        Dim Ret As Short
        On Error GoTo TrataErro

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                'Rotina para provocar a inclusão de um novo registro
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivilegioAlt, 0) Then Exit Sub
                lfModoEdicao = 1
                'habilita
                frEdicao.Enabled = True
                'inclui
                frEdicao.Caption = "Inclusão"
                '.busca registro
                txNumero.Text = CStr(oComent.ProximoRegistro())
                txNumero.Enabled = True
                txComentario.Text = ""
                'insere e posiciona
                txComentario.SetFocus()

            Case "EDITA"

            Case "SALVA"
                'Rotina para provocar a atualização de um registro
                'de controle de processo em edição
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivilegioAlt, 0) Then Exit Sub
                'checagem de tipo
                If Not VB6Methods.IsNumeric6(txNumero.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    txNumero.SetFocus() : Exit Sub
                End If
                'checa preenchimento
                If Trim(txComentario.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txComentario.SetFocus() : Exit Sub
                End If

                With oComent
                    MousePointer = VBRUN.MousePointerConstants.vbHourglass
                    'chaves
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_TRN.T_arcCodCurso
                    .CodEvento = T_TRN.T_arcCodEvento
                    .CodFicha = T_TRN.T_arcCodFicha
                    .NroComentario = CShort(txNumero.Text)
                    .Comentario = txComentario.Text
                    Ret = .BuscaChave()
                    ' lfModoEdicao is 1 after Inclui and 2 after a grid click, and Salva receives
                    ' it to tell an insert from an update.
                    .Salva(lfModoEdicao)
                    ' Retorno 0 reloads the grid and resets the form through the Cancel button.
                    ' Codes above 2 are shown as message numbers, while 1 and 2 pass silently.
                    Select Case .Retorno
                        Case 0
                            sCarregaComents()
                            CRTBAR1.CR_ClicaBotao(crTBCancelaTab)
                        Case Is > 2
                            Call oErr.CR_Msg(.Retorno, 16, "Salva")
                    End Select
                End With

            Case "EXCLUI"
                'Rotina para provocar a exclusão de um registro
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivilegioExc, 0) Then Exit Sub
                ' Any answer other than the one coded 6 leaves the record untouched.
                If oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then Exit Sub
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                'altera o registro corrente
                With oComent
                    'chave primária
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = T_TRN.T_arcCodCurso
                    .CodEvento = T_TRN.T_arcCodEvento
                    .CodFicha = T_TRN.T_arcCodFicha
                    ' The key is read from the edit box, so a comment must first be loaded by a
                    ' grid click. An empty box makes CShort fail and sends control to TrataErro.
                    .NroComentario = CShort(txNumero.Text)
                    'exclui
                    .Exclui()
                    If .Retorno = 0 Then
                        sCarregaComents()
                        CRTBAR1.CR_ClicaBotao(crTBCancelaTab)
                    End If
                End With

            Case "CANCELA"
                'Desabilita a edição dos dados
                frEdicao.Enabled = False
                'titula
                frEdicao.Caption = "<<não selecionado>>"
                'limpa caixas
                txNumero.Text = "" : txComentario.Text = ""
                'Deshabilita o menu de operações, desmarcando o último item clicado
                CRTBAR1.CR_SetBotao(crTBExcluiTab, crBotaoInabilitado)
                CRTBAR1.CR_SetBotao(crTBSalvaTab, crBotaoInabilitado)
                CRTBAR1.CR_SetBotao(crTBCancelaTab, crBotaoInabilitado)
                CRTBAR1.CR_SetBotao(crTBIncluiTab, crBotaoInabilitado)
                CRTBAR1.CR_SetBotao(crTBSaiTab, crBotaoHabOff)
                'estado da tela
                lfModoEdicao = 0
        End Select

TrataSaida:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Ret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume TrataSaida

    End Sub


    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        'Faz o parenteamento e dimensionamento do form
        Me.Icon = CR77LibView.FMDI.Icon
        ' Centres the form inside the MDI parent window.
        Me.Top = (CR77LibView.FMDI.Height - Me.Height) / 2
        Me.Left = (CR77LibView.FMDI.Width - Me.Width) / 2

        lsUsrPrivInd = T_TRN.T_Priv.AvalReacTabInd

        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("1222200")

        ' The status bar width is derived from the form width divided by 15, less one.
        Me.stBar_Control.Width = CInt(Me.Width / 15 - 1)

        'grava informação do(s) painele(s) da barra de status
        stBar.Panels.Item(1).Text = T_TRN.T_arcCodCurso
        stBar.Panels.Item(2).Text = T_TRN.T_arcCodEvento
        stBar.Panels.Item(3).Text = T_TRN.T_arcCodFicha

        ' Passa os parâmetros comuns de acesso aos dados
        oComent.BD = HSIS.BDConexao
        oComent.TipoBanco = HSIS.BDClasse

        'Dimensiona grid
        With grQuest
            .Rows = CInt(Me.grQuest.Height / 230) '13
            .FixedCols = 1 : .FixedRows = 1
            .Cols = 2 : .Rows = CInt(Me.grQuest.Height / 230) '13
            .Row = 0 : .Col = 0
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            ' Column 0 is 15*30 = 450 wide. Column 1 takes the grid width minus 15*52 = 780, which
            ' leaves room beside the first column.
            .ColWidth(0) = 15 * 30
            .Text = "C#"
            .Col = 1
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(1) = CInt(Me.grQuest.Width - (15 * 52))
            .Text = "Texto do Comentário"
        End With

        'Carrega array com informações da tabela do BD
        sCarregaComents()

    End Sub

    Private Sub grQuest_Click() Handles grQuest.Click

        ' The clicked cell is tested before the column is switched. A blank cell, such as an empty
        ' row below the data, cancels editing instead of loading it.
        If grQuest.Text = "" Then
            CRTBAR1.CR_ClicaBotao(crTBCancelaTab)
            Exit Sub
        End If
        grQuest.Col = 0
        frEdicao.Enabled = True
        frEdicao.Caption = "Edição"
        ' This flag makes txComentario_Change ignore the programmatic text load below.
        lfLoading = True
        'carrega campo chave
        txNumero.Text = grQuest.Text
        ' The key is locked in edit mode so that the update targets the number that was loaded.
        txNumero.Enabled = False
        'carrega vars. comuns da tabela filha
        grQuest.Col = 1
        txComentario.Text = grQuest.Text
        ' Only Delete is enabled here. Save is enabled once the user edits the text.
        CRTBAR1.CR_SetBotao(crTBExcluiTab, crBotaoHabOff)
        lfModoEdicao = 2
        lfLoading = False

    End Sub
    Private Sub sLimpaTela()
    End Sub

    Private Sub txComentario_Change() Handles txComentario.Change
        ' Text changes made by code during a grid click are ignored. Only user edits enable Save
        ' and Cancel.
        If lfLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(crTBSalvaTab, crBotaoHabOff)
        CRTBAR1.CR_SetBotao(crTBCancelaTab, crBotaoHabOff)
    End Sub

    Private Sub txComentario_KeyPress(ByRef KeyAscii As Short) Handles txComentario.KeyPress
        ' Pressing Enter in the comment box triggers Save through the toolbar, so the same checks
        ' and privileges apply.
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            CRTBAR1.CR_ClicaBotao(crTBSalvaTab)
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
End Class
