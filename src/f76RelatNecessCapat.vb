Imports VBLibrary.VBRUN.MousePointerConstants
Friend Class f76RelatNecessCapat
    Inherits VBLibrary.VB6Form

Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

Dim sCodEmp As String = ""
Dim sNomEmp As String = ""

<System.Diagnostics.DebuggerNonUserCode()> _
Public Sub New()
    MyBase.New()
    InitializeComponents()
End Sub

<System.Diagnostics.DebuggerNonUserCode()> _
Protected Overrides Sub InitializeComponents()
    Me.ObjectIsInitializing = True
    InitializeComponent()
    cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_001, cmdPLst_000})
    Me.ObjectIsInitializing = False
End Sub

Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
    Dim sEmp As String
    Dim iPos As Short

    sEmp = Me.cbEmpresa.Text
    iPos = InStr(sEmp, "-")
    If iPos = 0 Then
        sCodEmp = ""
        sNomEmp = ""
    Else
        ' The item text is expected as "code - name": for "01 - Matriz" the dash is at 4, so the
        ' code is "01" (stops before the space) and the name is "Matriz".
        sCodEmp = Strings.Left(sEmp, iPos - 2)
        sNomEmp = Mid(sEmp, iPos + 2)
    End If
End Sub

''' <summary>
''' Validates the unit range, builds the selection formula and prints. It exits without printing if
''' only one end of the range is filled.
''' </summary>
Private Sub sImprime()
On Error GoTo L1

    Dim i As Short
    Dim sSubReport As String
    Dim Formula As String

    sSubReport = ""
    Formula = ""

    '24/11/2015' Adicionado para, caso o usuário informe somente a lotação final, o sistema
    '            deve travar essa tela e emitir uma mensagem de crítica.
    If txLotacI.Text = "" And txLotacF.Text <> "" Then
        oErr.CR_Msg(24, vbInformation, "Crítica")
        cmdPLst(0).SetFocus()
        Exit Sub
    End If

    '24/11/2015' Adicionado para, caso o usuário informe somente a lotação inicial, o sistema
    '            deve travar essa tela e emitir uma mensagem de crítica.
    If txLotacI.Text <> "" And txLotacF.Text = "" Then
        oErr.CR_Msg(24, vbInformation, "Crítica")
        cmdPLst(1).SetFocus()
        Exit Sub
    End If

    Me.MousePointer = vbHourglass

    With Report1
        .SubreportToChange = ""
        .LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        'MONTA A FORMULA DE SELECAO DO RELATORIO
        '---------------------------------------
        Formula = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & sCodEmp & "'"
        Formula = Formula & " AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"

        '2009' Caso o usuário preencha apenas o limitador final da lotação
        '      ('ZZZZZZZZZZZZZZZZZ'), o sistema não deverá selecionar o limite inicial
        '      do campo de lotação, caso contratio ocorrerá erro pois inexistirão registros
        '      que se adequem a condição.
        If txLotacI.Text <> "" Then
            ' Only the start is tested here because the checks above already ensure both ends are
            ' filled or both are empty.
            Formula = Formula & " AND {PESSOA_FUNC.pfuCodLotacao} >='" & txLotacI.Text & "'"
            Formula = Formula & " AND {PESSOA_FUNC.pfuCodLotacao} <='" & txLotacF.Text & "'"
        End If

        'ENVIA FORMULA DE SELECAO
        '----------------------------------------------------
        .SelectionFormula = Formula
        ' The indexes 0 to 2 and the names NomEmpr, LotInic and LotFinal must match the formula
        ' fields in the report file.
        .SetFormula("NomEmpr= '" & Replace(Me.sNomEmp, "'", "''") & "'", 0)
        .SetFormula("LotInic= '" & txLotacI.Text & "'", 1)
        .SetFormula("LotFinal= '" & txLotacF.Text & "'", 2)

        .ReportFileName = CR_f76MontaNomeExterno("rtlvnc", False, 0)

        ' Each subreport needs its own logon. SubreportToChange picks the target, and it was reset
        ' to "" above so the first logon hits the main report.
        For i = 0 To .GetNSubreports() - 1
            sSubReport = .GetNthSubreportName(i)
            .SubreportToChange = sSubReport
            .LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Next

        ' A failed print does not raise an error. Action returns False and the details come from
        ' CodErro and MsgErro.
        If Not .Action(1) Then
            Call oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
        End If
    End With

L0:

    Me.MousePointer = vbDefault
    Exit Sub

L1:

    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)

    ' Resume L0 (not Exit Sub) so the hourglass is always reset after an error.
    Resume L0

End Sub

Private Sub cmdPLst_Click(ByRef Index As Short)


    Me.MousePointer = vbHourglass

    With PL1
        .DBClasse = HSIS.BDClasse
        .DBConexao = HSIS.BDConexao
        .Indice = Index

        Select Case Index
            Case 0, 1
                .Tipo = PL_SELECIONA_1_COLUNA
                .Titulo = "Lotação"
                .Campo1 = "lotCodLotacao"
                .Campo2 = "lotDenominacao"
                .Sql = "LOTACAO" & _
                       " WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "'" & _
                       " AND lotHabilitado=0"
                .SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                .SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
        End Select

        .Ativa()
    End With

End Sub

Private Sub cmdTelaOK_Click()
    'Acessado Clicando nos botões ou apertando a tecla enter ou espaço
    VBLibrary.VB6Methods.Unload6(Me)
End Sub

Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
On Error GoTo L1

    Const SAI = "SAI"
    Const IMPRIME = "IMPRIME"

    Select Case button.Key
        Case SAI
            'Sair -----------------------------------------------------
            VBLibrary.VB6Methods.Unload6(Me)
            '----------------------------------------------------------
        Case IMPRIME
            Call sImprime()
    End Select

L0:

    Exit Sub

L1:

    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

End Sub

Private Sub Form_Load() Handles MyBase.Load
    Call CR77Lib.setaHelpContextID(Me)

    Me.Top = 50
    Me.Left = 50

    'Mostra ou nao a barra de titulos
    Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
    Me.CRTBAR1.CR_SetBarra("0000001")

    ' Replaces the instance created by the field initializer, so every load starts with a new
    ' report manager.
    Report1 = New CRRelMgr80.CRGerenciadorRelatorios
    Call CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)

    '24/11/2015' Foi preciso zerar os caption abaixo pois eles também estão com o mesmo nome
    '            'LotacFinal' e 'LotacInicial' e o compilador ao popular estes campos, acaba
    '            multiplicando o valor por 2 ou triplicando.
    lblLotacInicial.Caption = ""
    lblLotacFinal.Caption = ""

    Call CR_sCarregaEmpresas(Me.cbEmpresa, HSIS.UsrNome, HSIS.UsrNivel, HSIS.CodEmpresa)

    Dim Item As Short
    Dim sValorEmpresa As String
    Dim iPos As Short
    For Item = 0 To cbEmpresa.ListCount - 1
        sValorEmpresa = cbEmpresa.List(Item)
        iPos = InStr(sValorEmpresa, "-")
        ' A match selects the user's own company by default.
        If Strings.Left(sValorEmpresa, iPos - 2) = HSIS.CodEmpresa Then
            cbEmpresa.ListIndex = Item
            Exit For
        End If
    Next

End Sub

Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    On Error Resume Next

    Me.MousePointer = vbHourglass

    Report1 = Nothing

End Sub


Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

    ' Status False clears the field and label for that index, leaving that end of the range empty.
    If Status = False Then
        Select Case Indice
            Case 0
                txLotacI.Text = ""
                lblLotacInicial.Caption = ""
            Case 1
                txLotacF.Text = ""
                lblLotacFinal.Caption = ""
        End Select
        ' Resets the hourglass set in cmdPLst_Click. Both the cleared and the filled path must do
        ' this.
        Me.MousePointer = vbDefault
        Exit Sub
    End If

    Select Case Indice
        Case 0
            txLotacI.Text = PL1.Retorno1
            lblLotacInicial.Caption = PL1.Retorno2
        Case 1
            txLotacF.Text = PL1.Retorno1
            lblLotacFinal.Caption = PL1.Retorno2
    End Select


    Me.MousePointer = vbDefault

End Sub

Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
    oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
End Sub
End Class
