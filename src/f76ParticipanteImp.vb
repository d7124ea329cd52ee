' Lets the user print training documents for an event's participants: an attendance list,
' invitation or convocation letters, reaction evaluation forms, or another document picked from a
' list. The option buttons set the report choice and the output medium, and sImprime reads that
' state. It builds a record selection from the current company, course, event and, optionally, one
' person, then loads the report file and logs each subreport on to the database. A picklist fills
' the name and code needed by the "other document" choice. Letters sent by e-mail skip the report
' engine.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary
Friend Class f76ParticipanteImp
    Inherits VB6.VB6Form

    ''' <summary>
    ''' Report manager shared by every print; Form_Load replaces it with a fresh instance and
    ''' Form_Unload releases it.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Report choice set by optImp_Click and read by sImprime; its default 0 matches optImp(0)
    ''' being checked in Form_Load.
    ''' </summary>
    Dim OpcImp As Short
    Dim lsModoCarta As String = ""
    Dim oEvePart As New oEventoPartic       ';Usa classe para instanciar objeto
    ''' <summary>
    ''' Code of the document chosen in the picklist, resolved to a report file name when OpcImp is
    ''' 2.
    ''' </summary>
    Dim semdCodRelat As String = ""

    Public optMeio As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public optAbrang As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public optImp As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public cmdPLst As VB6.VB6ControlArray(Of VB6.VB6CommandButton)

    Private Sub chkConvite_Click() Handles chkConvite.Click
        ' Toggles the caption between the two letter kinds; sImprime reads chkConvite.Value
        ' directly rather than lsModoCarta.
        If chkConvite.Value = VB6.VBRUN.CheckBoxConstants.vbChecked Then
            chkConvite.Caption = "Convocação"
            lsModoCarta = "convocado"
        Else
            chkConvite.Caption = "Convite"
            lsModoCarta = "convidado"
        End If
    End Sub
    ''' <summary>
    ''' Builds and runs the chosen report, or hands letters to the e-mail sender; every exit after
    ''' the hourglass goes through L1 so the cursor is restored.
    ''' </summary>
    Private Sub sImprime()
        On Error GoTo L2

        Dim lsFormula As String = ""
        Dim lsNomeExterno As String = ""
        Dim lsNomeSub As String = ""

        'Vefifica se Nome do relatório está preenchido
        'quando opção para imprimir outros relatórios está marcada
        If optImp(2).Value Then
            ' Choice 2 needs a document from the picklist; txNmRel is filled together with
            ' semdCodRelat in PL1_Change.
            If txNmRel.Text = "" Then
                CR77Lib.oErr.CR_Msg(394, 16, "Crítica")
                cmdPLst(0).SetFocus()
                Exit Sub
            End If
        End If

        MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        ';informa ao report que é preview ou preview e impressão
        If optMeio(0).Value Then
            Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Documentos de Treinamento")
            'Sub Report vazio depois Carrega report Principal com
            'Formula
            Report1.SubreportToChange = ""
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
            lsFormula = "{TRN_CURSO.crsCodEmpresa} = '" & CR77Lib.P_EmpCurso & "'"
            lsFormula = lsFormula & " AND {TRN_CURSO.crsCodCurso} = '" & T_TRN.T_evpCodCurso & "'"
            lsFormula = lsFormula & " AND {TRN_EVENTO.eveCodEvento} = '" & T_TRN.T_evpCodEvento & "'"
            'Se opção é apenas um participante, coloca seleção
            If optAbrang(1).Value Then
                lsFormula = lsFormula & " AND {TRN_EVENTO_PARTICIP.evpCodPessoa} = " & T_TRN.T_evpCodPessoa
            End If
            Report1.SelectionFormula = lsFormula
        End If

        Select Case OpcImp
            Case 0
                'Lista de Frequência
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                Report1.SetFormula("CustomID= '" & CR77LibLogin.HSIS.CustomID & "'", 1)
                Report1.SetFormula("", 2)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtlpre", False, 0)

                ' Each subreport needs its own logon; with no subreports the loop does not run and
                ' SubreportToChange stays as set earlier.
                For i As Short = 0 To Report1.GetNSubreports - 1
                    lsNomeSub = Report1.GetNthSubreportName(i)
                    Report1.SubreportToChange = lsNomeSub
                    Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                Next i
            Case 1
                'Carta Convocação
                If optMeio(1).Value Then      'Correio Eletrônico
                    CR77Email.CodEmpresa = CR77Lib.P_EmpCurso
                    CR77Email.CodCurso = T_TRN.T_evpCodCurso
                    CR77Email.CodEvento = T_TRN.T_evpCodEvento
                    ' An unchecked box (value 0) sends the letter as "Convite", a checked one as
                    ' "Convocação".
                    CR77Email.sConvite = If(chkConvite.Value = 0, "Convite", "Convocação")
                    Call CR77Email.CR_s77EnviaEmail(Me, 0, 0, 5, False, "", "")
                    ' Jumps past Report1.Action, because the e-mail routine replaces printing.
                    GoTo L1
                Else
                    Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    ' An unchecked box passes IdConvite 1 to the report, and a checked box passes
                    ' 0.
                    If chkConvite.Value = 0 Then
                        Report1.SetFormula("IdConvite= 1", 1)
                    Else
                        Report1.SetFormula("IdConvite= 0", 1)
                    End If
                    Report1.SetFormula("CustomID= '" & CR77LibLogin.HSIS.CustomID & "'", 2)
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtconv", False, 0)
                    For i As Short = 0 To Report1.GetNSubreports - 1
                        lsNomeSub = Report1.GetNthSubreportName(i)
                        Report1.SubreportToChange = lsNomeSub
                        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                    Next i
                End If

            Case 2          'Outros relatórios
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                Report1.SetFormula("", 1)

                ' Resolves the picklist code under the same "DOCPARTI" identifier the picklist
                ' query filters on.
                lsNomeExterno = CR77Lib.oModObj.CR_f76GetNomeExtRel("DOCPARTI", semdCodRelat)
                Report1.ReportFileName = lsNomeExterno
                For i As Short = 0 To Report1.GetNSubreports - 1
                    lsNomeSub = Report1.GetNthSubreportName(i)
                    Report1.SubreportToChange = lsNomeSub
                    Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                Next i
            Case 3
                'Fichas de Avaliação de Reação
                Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                Report1.SetFormula("CustomID= '" & CR77LibLogin.HSIS.CustomID & "'", 1)
                Report1.SetFormula("", 2)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtfavr", False, 0)
                For i As Short = 0 To Report1.GetNSubreports - 1
                    lsNomeSub = Report1.GetNthSubreportName(i)
                    Report1.SubreportToChange = lsNomeSub
                    Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                Next i

        End Select

        ' Action(1) returns False on failure, and the report's own error code and message are
        ' shown.
        If Not Report1.Action(1) Then
            CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

L1:
        MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L2:
        ' Any runtime error is shown to the user, then the cursor is restored.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        ' Resuming at L1 restores the default cursor after the error is shown.
        Resume L1
    End Sub
    ''' <summary>
    ''' Sets the hourglass; PL1_Change or PL1_TrapError restores it when the picklist reports back.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        'Abre Picklist
        'Codifica PL() e abre a tela
        MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        ';Seta DBClasse com BDClasse de CNX007 e DBConexao com 
        ';BDConexao de CNX007
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao   ';Aditado para criar DBConexao usado em PLAtiva

        PL1.Indice = Index
        Select Case Index
            Case 0  'Outros Relatórios e Documentos
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPL_TabelaSimples
                PL1.Titulo = "Relatórios e Documentos Participantes"
                PL1.Campo1 = "rldCodDetal"
                PL1.Campo2 = "rldDenominacao"
                ' Lists only rows of the "DOCPARTI" group, so any code returned can be resolved in
                ' sImprime choice 2.
                PL1.Sql = "RELDOC_DETAL WHERE rldCodIdent='DOCPARTI'"
                PL1.SqlOrdCod = "ORDER BY rldCodDetal ASC"
                PL1.SqlOrdAlfa = "ORDER BY rldDenominacao ASC"
        End Select
        PL1.Ativa()
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VB6.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Select Case button.Key
            Case "SAI"
                '-------------------------------------------
                System.Windows.Forms.Application.DoEvents()
                Me.Close()
                '-------------------------------------------
            Case "IMPRIME"
                '-------------------------------------------
                System.Windows.Forms.Application.DoEvents()
                sImprime()


        End Select

        Exit Sub

' Catches errors outside sImprime, which has its own handler.
TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        ' Errors from here to the end of the load are ignored so the form still opens.
        On Error Resume Next
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_SetBarra("0000001")

        ';Seta DBConexao para inicializar variavel usada em Ativa
        oEvePart.BD = CR77LibLogin.HSIS.BDConexao
        ';Abaixo, inicializa report

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Documentos de Treinamento")

        ' These defaults match OpcImp's initial 0: first report, preview medium and all
        ' participants.
        optImp(0).Value = True
        optMeio(0).Value = True
        optAbrang(0).Value = True

        lsModoCarta = "convite"

        ' -1 means no participant is selected, so the single-participant filter cannot be offered.
        If T_TRN.T_evpCodPessoa = -1 Then
            optAbrang(1).Enabled = False
        End If
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored while releasing the report so closing cannot be blocked.
        On Error Resume Next
        MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        Report1 = Nothing
    End Sub
    ''' <summary>
    ''' Every click first resets the medium to preview and disables e-mail and the letter-kind box;
    ''' only the letter choice enables them again.
    ''' </summary>
    Private Sub optImp_Click(ByRef Index As Short)

        optMeio(1).Enabled = False
        chkConvite.Enabled = False
        optMeio(0).Value = True
        optMeio(1).Enabled = False
        If optImp(0).Value Then
            OpcImp = 0
        Else
            If optImp(1).Value Then
                optMeio(1).Enabled = True
                chkConvite.Enabled = True
                lsModoCarta = "convidado"
                OpcImp = 1

            Else
                If optImp(2).Value Then
                    OpcImp = 2
                Else
                    If optImp(3).Value Then
                        OpcImp = 3
                    Else
                        ' Falls back to the "other documents" choice if no option is checked.
                        OpcImp = 2
                    End If
                End If
            End If
        End If

    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A cancelled picklist only restores the cursor and keeps the previous selection.
        If Status = False Then
            MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0  'Picklist-Outros Relatórios e Documentos
                ' The code column goes to semdCodRelat for the report lookup, and the description
                ' goes to the visible text box.
                semdCodRelat = PL1.Retorno1
                txNmRel.Text = PL1.Retorno2
        End Select

        MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist errors are shown, and the cursor set in cmdPLst_Click is restored.
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
#Region "VBodyFormRuntime"
    ''' <summary>
    ''' The constructor runs InitializeComponents, which builds the control arrays from the designer
    ''' controls while ObjectIsInitializing is True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponents()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optMeio = New VB6.VB6ControlArray(Of VB6.VB6OptionButton)(New VB6.VB6OptionButton() {optMeio_001, optMeio_000})
        optAbrang = New VB6.VB6ControlArray(Of VB6.VB6OptionButton)(New VB6.VB6OptionButton() {optAbrang_001, optAbrang_000})
        optImp = New VB6.VB6ControlArray(Of VB6.VB6OptionButton)(New VB6.VB6OptionButton() {optImp_003, optImp_002, optImp_001, optImp_000})
        cmdPLst = New VB6.VB6ControlArray(Of VB6.VB6CommandButton)(New VB6.VB6CommandButton() {cmdPLst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

#End Region

End Class
