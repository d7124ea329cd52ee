' Lets the user move the training histories of the plan held in T_TRN to another plan, or send
' transferred histories back to it. Form_Load shows the source plan and creates oHstTrn on the
' application's connection. optOperacao picks the mode and clears the destination. The PL1
' picklist supplies a destination that must differ from the source, and that choice enables
' cmdTransfere. After two confirmations, cmdTransfere_Click runs the chosen oHstTrn operation, and
' its Progresso events drive the progress bar and label while it works.
#Region "Option's e Imports"
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
#End Region

Friend Class fPlanoCapTransfer
    Inherits VBLibrary.VB6Form

    Private lfDesfaz As Boolean 'False indica que é uma transferência do plano origem para o plano destino

    'Variavel de históricos  Treinamento
    Private WithEvents oHstTrn As o76HistTreinamem
    '
    '----------------------------------------------------------
    Private Sub cmdOK_Click() Handles cmdOK.Click
        '----------------------------------------------------------
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub
    '----------------------------------------------------------
    Private Sub cmdPlist_Click(ByRef Index As Short)
        '----------------------------------------------------------
        Dim sSql As String = ""
        '
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        'Preenche as propriedades da Picklist
        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            '
            .Tipo = CRPLst80.crEnumTipoPickList.crTypePLPlanoCap
            .Titulo = "Planos de Capacitação"
            ' The order of Campo1 to Campo4 matches how PL1_Change reads Retorno1 to Retorno4:
            ' code, denomination, version, revision.
            .Campo1 = "capCodPlanoCapacitacao"
            .Campo2 = "capDenominacao"
            .Campo3 = "capVersao"
            .Campo4 = "capRevisao"
            '
            sSql = "TRN_PLANOCAP_HEADER "
            ' Single quotes are doubled so the company code stays a literal inside the SQL text.
            sSql = sSql & " WHERE capCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
            ' Only plans of this company with capStatus equal to 1 are offered as destinations.
            sSql = sSql & " AND capStatus=1"
            '
            .Sql = sSql
            .SqlOrdAlfa = "capDenominacao ASC"
            .SqlOrdCod = "capCodPlanoCapacitacao ASC"
            .Ativa()
        End With
    End Sub
    '----------------------------------------------------------
    Private Sub cmdTransfere_Click() Handles cmdTransfere.Click
        '----------------------------------------------------------        

        Dim iTrf As Short


        ' Errors don't stop this method, so the pointer reset at the end still runs when a call
        ' fails.
        On Error Resume Next

        ' Two separate Yes/No prompts must both be answered Yes, and each defaults to No
        ' (DefaultButton2), so pressing Enter cancels.
        If VBLibrary.VB6Methods.MsgBox6("Você tem certeza a respeito desta operação?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub

        If VBLibrary.VB6Methods.MsgBox6("Conferiu os dados de origem e destino?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        progBar.Value = 0

        With oHstTrn
            ' The source plan (code, version, revision) is always taken from T_TRN and set before
            ' either operation, because both calls rely on it.
            .CodPlanoCapacitacao = T_TRN.T_pcpCodPlano
            .VersaoPlano = T_TRN.T_pcpVersao
            .RevisaoPlano = T_TRN.T_pcpRevisao
            '
            If optOperacao(0).Value = True Then
                'Transferência
                iTrf = CShort(.TransfereHistoricos(txCodPlano.Text, CShort(txVersao.Text), CShort(txRevisao.Text)))
            Else
                'Desfaz Transferencia
                iTrf = .DesfazTransfHistoricos()
            End If
            'Erro
            If iTrf = 1 Then
                ' A return code of 1 means no histories matched. Any code other than 0 or 1 leaves
                ' the last progress text in the label.
                lblTransferindo.Caption = "Não há históricos a transferir!"
            ElseIf iTrf = 0 Then
                lblTransferindo.Caption = "Concluído!"
            End If
        End With
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    '----------------------------------------------------------
    Private Sub Form_Load() Handles MyBase.Load
        '----------------------------------------------------------
        CR77Lib.setaHelpContextID(Me)
        '
        Icon = FMDI.Icon
        ' Centers the form over the MDI frame. For example, a frame 9000 high and a form 3000 high
        ' give Top = 3000.
        Top = (FMDI.Height - Height) / 2
        Left = (FMDI.Width - Width) / 2
        '
        optOperacao(0).Value = True
        'Chama rotina para trocar os labels para transferencia
        optOperacao_Click(0)

        '
        'Transfere os dados do plano
        lblCodPlano.Caption = T_TRN.T_pcpCodPlano
        ' The revision is padded to two digits by "0#". For example, version 2 and revision 5 show
        ' as "2.05".
        lblVerRev.Caption = T_TRN.T_pcpVersao & "." & VBLibrary.VB6Methods.Format6(T_TRN.T_pcpRevisao, "0#", 0, 0)
        lblDenomPlano.Caption = T_TRN.T_pcpDenomPlano
        '
        oHstTrn = New o76HistTreinamem
        With oHstTrn
            ' The history object uses the same connection and class as the rest of the
            ' application, so it must be set up here before any operation runs.
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        '
        lblTransferindo.Caption = ""
    End Sub
    '----------------------------------------------------------
    Private Sub oHstTrn_Progresso(ByVal pFlood As Short, ByVal pCont As Integer) Handles oHstTrn.Progresso
        '----------------------------------------------------------
        lblTransferindo.Caption = pCont & " históricos transferidos"
        ' pFlood goes straight into the bar, so it has to stay within the bar's range. pCont is
        ' the running count of moved histories.
        progBar.Value = pFlood

    End Sub
    '----------------------------------------------------------
    Private Sub optOperacao_Click(ByRef Index As Short)
        '----------------------------------------------------------
        'Mudou a Operação, inicializa variáveis
        txCodPlano.Text = ""
        ' Clearing txCodPlano fires txCodPlano_Change, which disables cmdTransfere, so a mode
        ' switch always forces a new destination choice.
        lblPlano.Caption = ""
        txVersao.Text = ""
        txRevisao.Text = ""
        '
        If optOperacao(0).Value Then
            'A transferencia deve ser feita do plano origem para um plano destino
            lblMsg.Caption = "Os históricos do Plano Origem serão "
            lblMsg.Caption = lblMsg.Caption & "movidos para o Plano Destino."
            lfDesfaz = False
            Label1.Caption = "Transferência:"
            lblMsgOrig.Caption = "Plano Origem dos Históricos"
            cmdTransfere.Caption = "&Transfere"
            frDestino.Enabled = True
        Else
            'Histórico esta "de hoje para onten", volta para o plano original
            lblMsg.Caption = "Os históricos transferidos serão retornados ao "
            lblMsg.Caption = lblMsg.Caption & "Plano Original selecionado."
            lfDesfaz = True
            Label1.Caption = "Desfaz:"
            lblMsgOrig.Caption = "Plano Original (para onde devolver)"
            cmdTransfere.Caption = "&Desfaz"
            ' Undo needs no destination, so the button is re-enabled here, after the clearing
            ' above has disabled it.
            cmdTransfere.Enabled = True
            frDestino.Enabled = False
        End If
    End Sub
    '----------------------------------------------------------
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '----------------------------------------------------------
        If Status Then
            ' Code, version and revision must all match for the choice to be rejected, so the same
            ' plan code with another version or revision is accepted.
            If PL1.Retorno1 = T_TRN.T_pcpCodPlano And _
                PL1.Retorno3 = T_TRN.T_pcpVersao And _
                PL1.Retorno4 = T_TRN.T_pcpRevisao Then

                ' On rejection the destination fields and the button state are left as they were.
                VBLibrary.VB6Methods.MsgBox6("Plano destino tem que ser diferente do origem!", MsgBoxStyle.Critical, "Crítica")
            Else
                ' Filling txCodPlano fires its Change handler. Because the text is not empty, the
                ' handler does not disable the button.
                txCodPlano.Text = CStr(PL1.Retorno1)
                lblPlano.Caption = CStr(PL1.Retorno2)
                txVersao.Text = CStr(PL1.Retorno3)
                txRevisao.Text = CStr(PL1.Retorno4)
                'Permite
                cmdTransfere.Enabled = True
            End If

        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    '----------------------------------------------------------
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '----------------------------------------------------------
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, CShort(16), "Picklist")
        ' The pointer set to the hourglass in cmdPlist_Click is restored here on a picklist error,
        ' just as PL1_Change restores it after a normal return.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    '----------------------------------------------------------
    Private Sub txCodPlano_Change() Handles txCodPlano.Change
        '----------------------------------------------------------
        If txCodPlano.Text = "" Then
            ' Only an empty code disables the button. Typing a code by hand does not enable it;
            ' only a picklist choice or the undo mode does.
            cmdTransfere.Enabled = False
        End If
    End Sub
End Class
