' Drives the form's plan tree, its code-entry text boxes and two paged people listings. Each code
' text box clears its caption label when it is emptied. On Enter it looks the code up through
' oModObj and shows the returned description, or an error message when that comes back empty.
' SSTab3 switches between plain editing and two listings. cmdProxBloco and cmdProxBlocoVerif set
' oPlnCapDet's plan keys and open a set, then sMostraBloco reads one block of it and moves a start
' argument kept in form fields, so repeated clicks walk the set block by block.
Option Strict Off
Option Explicit On

Partial Friend Class f77PlanoCapDetalhe
    Inherits VBLibrary.VB6Form

    Dim oPlnCapDet As New o76PlanoCapDetalhe
    Dim oHstTrn As New o76HistTreinamem
    Dim oHblCrg As New o76HabilPorCargo
    Dim oEvePart As New oEventoPartic

    ''' <summary>
    ''' Company and grouping codes passed to the person lookup in txMatric_KeyPress and to both
    ''' paging queries.
    ''' </summary>
    Dim lsCodAgrupMatr As String = ""
    Dim lsCodEmpresa As String = ""
    ''' <summary>
    ''' Paging cursor for the in-plan listing. lsArgIni is the key the next block starts from and
    ''' lsArgFim the last key shown. Both hold a registration number or a name, depending on the
    ''' order chosen with chkOrdem.
    ''' </summary>
    Dim lsArgIni As String = ""
    Dim lsArgFim As String = ""
    ''' <summary>
    ''' Same cursor pair for the out-of-plan listing, driven by chkOrdemVerif and cmdProxBlocoVerif.
    ''' </summary>
    Dim lsArgIniV As String = ""
    Dim lsArgFimV As String = ""
    Dim lsCodLotacao As String = ""
    Dim lsCodLotPlano As String = ""
    Dim lsNomeLotacao As String = ""
    Dim oHabil As New o76Habilidade
    Dim oEve As New o76TrnEventos

    ''' <summary>
    ''' Every tab change first restores the defaults (branch and person-type combos on, cmdDados
    ''' off, SSTab1 on page 0, SSTab2 page 2 locked), then each tab turns off what it does not
    ''' allow.
    ''' </summary>
    Private Sub SSTab3_Click(ByRef PreviousTab As Short) Handles SSTab3.Click
        cbFilial.Enabled = True
        cbTpPess.Enabled = True
        cmdDados.Enabled = False

        SSTab1.Tab = 0
        SSTab2.TabEnabled(2) = False
        If SSTab3.Tab = 1 Then
            ' The block size is seeded only while its box is blank. lsArgIni = 1 stores the string
            ' "1", the same start value sMostraBloco restores after the last block in registration
            ' order.
            If Trim(txTamBloco.Text) = "" Then
                txTamBloco.Text = 100
                lsArgIni = 1
                lsArgFim = ""
            End If
            sSetModOper(0)
            cbFilial.Enabled = False
            cbTpPess.Enabled = False
            cmdIncluiColab.Enabled = False
        ElseIf SSTab3.Tab = 2 Then
            If Trim(txTamBlocoVerif.Text) = "" Then
                txTamBlocoVerif.Text = 100
                lsArgIniV = 1
                lsArgFimV = ""
            End If
            sSetModOper(0)
            cmdIncluiColab.Enabled = False
            cbFilial.Enabled = False
            ' Only the verification tab shows page 2 of SSTab1 and unlocks and selects page 2 of
            ' SSTab2, which the opening lines lock for every other tab.
            SSTab1.Tab = 2
            SSTab2.TabEnabled(2) = True
            SSTab2.Tab = 2
        Else
            ' On the editing tab, adding people is allowed unless the plan status is 1.
            If T_TRN.T_pcpStatus = 1 Then 'definitivo
                cmdIncluiColab.Enabled = False
            Else
                cmdIncluiColab.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Root nodes (no parent) only switch to mode 2. Child nodes are told apart by the first three
    ''' characters of their key. Any error jumps straight to L2, which only restores the mouse
    ''' pointer.
    ''' </summary>
    Private Sub TVPlanos_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVPlanos.NodeClick
        On Error GoTo L2
        Dim liCurrPrior As Short
        cmdExcluiColab.Enabled = False
        cmdDados.Enabled = False
        If Node.Parent Is Nothing Then
            sSetModOper(2)
            Exit Sub
        End If

        ' lfLoading stays True while the controls below are filled and is set back to False at the
        ' end of the normal path.
        lfLoading = True
        SSTab1.Tab = 0

        Select Case Microsoft.VisualBasic.Left(Node.Key, 3)

            ' A person node keeps the person code in its Tag. That code is copied to
            ' FLASH_lCodPessoa, and removing the person is offered only while the plan status is
            ' 0.
            Case "PES"
                llCodPessoa = Node.Tag
                If T_TRN.T_pcpStatus = 0 Then
                    cmdExcluiColab.Enabled = True
                End If
                cmdDados.Enabled = True

                FLASH_lCodPessoa = llCodPessoa

                sSetModOper(2)

            Case "HAB"

                ' A skill node's Tag has the form "code@priority" and its Text the form "code -
                ' description". For example, Tag "123@2" gives code "123" and selects cbPrioridade
                ' item 2. A Tag without "@" makes Left get length -1, which raises an error and
                ' ends at L2.
                txCodHabil.Text = Microsoft.VisualBasic.Left(Node.Tag, InStr(Node.Tag, "@") - 1)
                lblHabil.Caption = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))
                liCurrPrior = Mid(Node.Tag, InStr(Node.Tag, "@") + 1)
                cbPrioridade.ListIndex = liCurrPrior
                ' The skill frame is opened for editing only while the plan status is 0. The code
                ' box stays locked so only the priority can change.
                If T_TRN.T_pcpStatus = 0 Then
                    liModoOper = 0
                    frHabil.Enabled = True
                    txCodHabil.Enabled = False
                    cmdPList(2).Enabled = False
                    cbPrioridade.Enabled = True
                    cmdIncluiHabil.Enabled = True
                    cmdExcluiHabil.Enabled = True
                End If

        End Select
        lfLoading = False

L2:
        MousePointer = 0
    End Sub

    Private Sub txCdCargoLimp_Change() Handles txCdCargoLimp.Change
        If Trim(txCdCargoLimp.Text) = "" Then
            lblCargoLimp.Caption = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter (13) with a non-blank code replaces the caption with the cargo name for P_EmpCargo. An
    ''' empty name means the code was not found, and message 45 is shown. The other KeyPress lookups
    ''' below follow this same pattern.
    ''' </summary>
    Private Sub txCdCargoLimp_KeyPress(ByRef KeyAscii As Short) Handles txCdCargoLimp.KeyPress
        If KeyAscii = 13 Then
            If Trim(txCdCargoLimp.Text) <> "" Then
                lblCargoLimp.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, txCdCargoLimp.Text)
                If lblCargoLimp.Caption = "" Then
                    oErr.CR_Msg(45, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    Private Sub txCdLotacLimp_Change() Handles txCdLotacLimp.Change
        If Trim(txCdLotacLimp.Text) = "" Then
            lblLotLimp.Caption = ""
        End If
    End Sub

    Private Sub txCdLotacLimp_KeyPress(ByRef KeyAscii As Short) Handles txCdLotacLimp.KeyPress
        If KeyAscii = 13 Then
            If Trim(txCdLotacLimp.Text) <> "" Then 'valida Lotação
                lblLotLimp.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCdLotacLimp.Text)
                If lblLotLimp.Caption = "" Then
                    oErr.CR_Msg(311, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the cargo code also empties List1 and disables cmdPList(5). Any text enables it
    ''' again.
    ''' </summary>
    Private Sub txCodCargo_Change() Handles txCodCargo.Change
        If txCodCargo.Text = "" Then
            cmdPList(5).Enabled = False
            List1.Clear()
            lblCargo.Caption = ""
        Else
            cmdPList(5).Enabled = True
        End If
    End Sub

    Private Sub txCodCargo_KeyPress(ByRef KeyAscii As Short) Handles txCodCargo.KeyPress
        If KeyAscii = 13 Then
            If Trim(txCodCargo.Text) <> "" Then
                lblCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, txCodCargo.Text)
                If lblCargo.Caption = "" Then
                    oErr.CR_Msg(45, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    Private Sub txCodHabil_Change() Handles txCodHabil.Change
        If Trim(txCodHabil.Text) = "" Then
            lblHabil.Caption = ""
        End If
    End Sub

    ''' <summary>
    ''' Errors are ignored here and execution continues with the next statement. A found skill sets
    ''' the toolbar state "000110" and moves focus to the priority combo.
    ''' </summary>
    Private Sub txCodHabil_KeyPress(ByRef KeyAscii As Short) Handles txCodHabil.KeyPress
        On Error Resume Next
        If KeyAscii = 13 Then
            If Trim(txCodHabil.Text) <> "" Then
                lblHabil.Caption = oModObj.CR_fGetDescrCarac("HABILID", txCodHabil.Text)
                If lblHabil.Caption <> "" Then
                    CRTBAR1.CR_SetBarra("000110")

                    cbPrioridade.SetFocus()
                Else
                    oErr.CR_Msg(45, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    Private Sub txCodLotacao_Change() Handles txCodLotacao.Change
        If Trim(txCodLotacao.Text) = "" Then
            lblLotacao.Caption = ""
        End If
    End Sub

    Private Sub txCodLotacao_KeyPress(ByRef KeyAscii As Short) Handles txCodLotacao.KeyPress
        If KeyAscii = 13 Then
            If Trim(txCodLotacao.Text) <> "" Then 'valida Lotação
                lblLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotacao.Text)
                If lblLotacao.Caption = "" Then
                    oErr.CR_Msg(311, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    Private Sub txeDataVerif_GotFocus() Handles txeDataVerif.GotFocus
        ' Selection starts at position 0, so the whole masked date is selected.
        txeDataVerif.SelStart = 0
        txeDataVerif.SelLength = VBLibrary.VB6Methods.Len6(txeDataVerif.Text)
    End Sub

    Private Sub txHCFinal_Change() Handles txHCFinal.Change
        If Trim(txHCFinal.Text) = "" Then
            lblHCFinal.Caption = ""
        End If
    End Sub

    Private Sub txHCFinal_KeyPress(ByRef KeyAscii As Short) Handles txHCFinal.KeyPress
        On Error Resume Next
        If KeyAscii = 13 Then
            If Trim(txHCFinal.Text) <> "" Then
                lblHCFinal.Caption = oModObj.CR_fGetDescrCarac("HABILID", txHCFinal.Text)
                If lblHCFinal.Caption = "" Then
                    oErr.CR_Msg(45, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    Private Sub txHCInicial_Change() Handles txHCInicial.Change
        If Trim(txHCInicial.Text) = "" Then
            lblHCInicial.Caption = ""
        End If
    End Sub

    Private Sub txHCInicial_KeyPress(ByRef KeyAscii As Short) Handles txHCInicial.KeyPress
        On Error Resume Next
        If KeyAscii = 13 Then
            If Trim(txHCInicial.Text) <> "" Then 'valida habilidade
                lblHCInicial.Caption = oModObj.CR_fGetDescrCarac("HABILID", txHCInicial.Text)
                If lblHCInicial.Caption = "" Then
                    oErr.CR_Msg(45, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    Private Sub txLotacF_Change() Handles txLotacF.Change
        If Trim(txLotacF.Text) = "" Then
            lblLotacFinal.Caption = ""
        End If
    End Sub

    Private Sub txLotacF_KeyPress(ByRef KeyAscii As Short) Handles txLotacF.KeyPress
        If KeyAscii = 13 Then
            If Trim(txLotacF.Text) <> "" Then 'valida Lotação
                lblLotacFinal.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txLotacF.Text)
                If lblLotacFinal.Caption = "" Then
                    oErr.CR_Msg(311, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    Private Sub txLotacI_Change() Handles txLotacI.Change
        If Trim(txLotacI.Text) = "" Then
            lblLotacInicial.Caption = ""
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other lotação boxes, a valid starting code here also enables cmdPList(5).
    ''' </summary>
    Private Sub txLotacI_KeyPress(ByRef KeyAscii As Short) Handles txLotacI.KeyPress
        If KeyAscii = 13 Then
            If Trim(txLotacI.Text) <> "" Then 'valida Lotação
                lblLotacInicial.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txLotacI.Text)
                If lblLotacInicial.Caption = "" Then
                    oErr.CR_Msg(311, 16, "Crítica")
                Else
                    cmdPList(5).Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Emptying the registration returns the form to mode 0.
    ''' </summary>
    Private Sub txMatric_Change() Handles txMatric.Change
        If Trim(txMatric.Text) = "" Then
            sSetModOper(0)
        End If
    End Sub

    ''' <summary>
    ''' llCodPessoa is preset to -1 because, under Resume Next, an error in the lookup (for example
    ''' CLng on non-numeric text) skips the assignment. The negative check then still reports an
    ''' invalid registration. The branch argument is 0 when P_InsNumMatr is 1, otherwise
    ''' liNroFilial.
    ''' </summary>
    Private Sub txMatric_KeyPress(ByRef KeyAscii As Short) Handles txMatric.KeyPress
        'valida pessoa
        On Error Resume Next
        If KeyAscii = 13 Then
            llCodPessoa = -1
            llCodPessoa = oModObj.CR_fGetMatrOuPessoa(lsCodEmpresa, If(P_InsNumMatr = 1, 0, liNroFilial), lsCodAgrupMatr, 0, CLng(txMatric.Text), 3, 2)
            If llCodPessoa < 0 Then
                oErr.CR_Msg(128, 16, "Matrícula")
                lblNome.Caption = ""
                txMatric.SetFocus()
            Else
                lblNome.Caption = oModObj.CR_fGetNomePessoa(llCodPessoa)
                sCarregaPlanos()
            End If
        End If
    End Sub

    Private Sub txSelCodCargo_Change() Handles txSelCodCargo.Change
        If Trim(txSelCodCargo.Text) = "" Then
            lblSelCargo.Caption = ""
        End If
    End Sub

    Private Sub txSelCodCargo_KeyPress(ByRef KeyAscii As Short) Handles txSelCodCargo.KeyPress
        If KeyAscii = 13 Then
            If Trim(txSelCodCargo.Text) <> "" Then
                lblSelCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, txSelCodCargo.Text)
                If lblSelCargo.Caption = "" Then
                    oErr.CR_Msg(45, 16, "Crítica")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists in List2 the next block of people in the plan (all, or those of the cargo or lotação
    ''' chosen by Opc), by registration or, while chkOrdem is ticked, by name.
    ''' </summary>
    Private Sub cmdProxBloco_Click() Handles cmdProxBloco.Click
        ' The start is captured before sMostraBloco overwrites lsArgIni, so the label can show the
        ' range "start - last". The filter value is the selected cargo when Opc is 1, otherwise
        ' the lotação code. The order argument is 0 for registration order and 1 for name order.
        Dim lsDe As String = lsArgIni
        On Error GoTo L1
        If Not fCriticaArgOpc() Then Exit Sub
        With oPlnCapDet
            .CodEmpresaAtual = lsCodEmpresa
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .VERSAO = T_pcpVersao
            .Revisao = T_pcpRevisao
            .ListaPessoasNoPlano(If(chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked, 0, 1), lsArgIni, Opc, If(Opc = 1, txSelCodCargo.Text, txCodLotacao.Text))
        End With
        sMostraBloco(List2, Val(txTamBloco.Text), 3, chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked, lsArgIni, lsArgFim)
        lblArgum.Caption = lsDe & " - " & lsArgFim
        Exit Sub
L1:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Próximo Bloco")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Lists in List3 the next block of people of the company left out of the plan: all of them, or
    ''' (optVerif 1) those admitted from txeDataVerif on.
    ''' </summary>
    Private Sub cmdProxBlocoVerif_Click() Handles cmdProxBlocoVerif.Click
        ' Unlike cmdProxBloco, no fCriticaArgOpc check runs before this query. optVerif(0) and the
        ' formatted date are passed straight through.
        Dim lsDe As String = lsArgIniV
        On Error GoTo L1
        With oPlnCapDet
            .CodEmpresaAtual = lsCodEmpresa
            .CodEmpresa = P_EmpCurso
            .CodPlanoCapacitacao = T_pcpCodPlano
            .VERSAO = T_pcpVersao
            .Revisao = T_pcpRevisao
            .ListaPessoasForaDoPlano(If(chkOrdemVerif.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked, 0, 1), lsArgIniV, lsCodAgrupMatr, optVerif(0).Value, txeDataVerif.FormattedText)
        End With
        sMostraBloco(List3, Val(txTamBlocoVerif.Text), 2, chkOrdemVerif.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked, lsArgIniV, lsArgFimV)
        lblArgumVerif.Caption = lsDe & " - " & lsArgFimV
        Exit Sub
L1:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Próximo Bloco")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Fills pLista with up to pTamanho people, "registration-name" with the person code in
    ''' ItemData, from the set oPlnCapDet has just opened (LeProximo(pQuem) reads it). pArgIni moves
    ''' to the first person left out, so the next call lists the next block, or back to the start
    ''' after the last one; pArgFim keeps the last person listed.
    ''' </summary>
    Private Sub sMostraBloco(ByVal pLista As Object, ByVal pTamanho As Short, ByVal pQuem As Short, ByVal pPorMatricula As Boolean, ByRef pArgIni As String, ByRef pArgFim As String)
        ' liCont starts at 0, so the loop lists at most pTamanho rows and stops early when Retorno
        ' becomes nonzero. For example, with size 100 and 250 people from "1", the first two calls
        ' list 100 each and the third lists 50, then resets the start.
        Dim liCont As Short
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        pLista.Clear()
        With oPlnCapDet
            Do While .Retorno = 0 And liCont < pTamanho
                pLista.AddItem(.Matricula & "-" & .NomePessoa)
                pLista.ItemData(pLista.NewIndex) = .CodPessoa
                pArgFim = If(pPorMatricula, CStr(.Matricula), .NomePessoa)
                liCont = liCont + 1
                ' LeProximo advances to the next record, so on leaving the loop with Retorno 0 the
                ' current record is the first one not listed.
                .LeProximo(pQuem)
            Loop
            ' That unlisted record becomes the next start. At the end of the set the start goes
            ' back to "1" for registration order or "" for name order, so the next click begins
            ' again.
            If .Retorno = 0 Then
                pArgIni = If(pPorMatricula, CStr(.Matricula), .NomePessoa)
            Else
                pArgIni = If(pPorMatricula, "1", "")
            End If
        End With
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' The new size is saved under the current user's registry key (Opcoes/TamBlocoBusca, subkey
    ''' built with HSIS.VERSAO). It is then copied to the verification box so both listings share
    ''' one size. Errors are ignored.
    ''' </summary>
    Private Sub txTamBloco_Change() Handles txTamBloco.Change
        Dim vlRetorno As String = ""
        On Error Resume Next

        vlRetorno = txTamBloco.Text

        With oRegistry
            .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.crNoCurrentUser
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Humanus\" & HSIS.VERSAO

            Call .CR_GravaValor("Opcoes", "TamBlocoBusca", vlRetorno)
        End With
        txTamBlocoVerif.Text = txTamBloco.Text
    End Sub

    ''' <summary>
    ''' Mirror of txTamBloco_Change. It saves the same registry value and copies the size back to
    ''' txTamBloco.
    ''' </summary>
    Private Sub txTamBlocoVerif_Change() Handles txTamBlocoVerif.Change
        Dim vlRetorno As String = ""

        On Error Resume Next

        vlRetorno = txTamBlocoVerif.Text

        With oRegistry
            .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.crNoCurrentUser
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Humanus\" & HSIS.VERSAO

            Call .CR_GravaValor("Opcoes", "TamBlocoBusca", vlRetorno)
        End With

        txTamBloco.Text = txTamBlocoVerif.Text
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The base form is built first, then InitializeComponents creates the controls and the
        ' control arrays used as cmdPList(n), optVerif(n) and the others.
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_012, cmdPList_013, cmdPList_001, cmdPList_008, cmdPList_009, cmdPList_011, cmdPList_010, cmdPList_014, cmdPList_007, cmdPList_006, cmdPList_000, cmdPList_005, cmdPList_004, cmdPList_003, cmdPList_002})
        optVerif = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optVerif_002, optVerif_001, optVerif_000})
        optLimpeza = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optLimpeza_000, optLimpeza_002, optLimpeza_001})
        optSelecao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optSelecao_000, optSelecao_002, optSelecao_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The designer components are disposed only on an explicit dispose. The Finally block
            ' makes sure the base form is disposed even if that fails.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
