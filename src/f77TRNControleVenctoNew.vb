' Lets the user pick filters (branch, person type, lotação, cargo, curso and a due-date range) and
' prints a training expiration report through Report1. Each cmdPLst button sets up the shared
' picklist PL1 by its index, and PL1_Change writes the chosen code and name back into the text box
' and label for that index. sImprime checks the dates, builds a selection formula from whatever
' fields are filled and runs the report. Form_Load fills the combos and creates Report1;
' Form_Unload releases it.
Imports VB6 = VBLibrary

Partial Friend Class f77TRNControleVenctoNew

    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Branch number taken from cbFilial; 0 stands for "TODAS", which the Lotação picklist refuses.
    ''' </summary>
    Private iNroFilial As Short
    Private sCodAgrupMatr As String = ""
    ''' <summary>
    ''' Form_Load replaces this instance with a new one and Form_Unload sets it to Nothing.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VB6.VB6ControlArray(Of VB6.VB6CommandButton)(New VB6.VB6CommandButton() {cmdPLst_003, cmdPLst_001, cmdPLst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' "TODAS" maps to 0; any other text is converted as the branch number, so "12" gives 12.
        If cbFilial.Text = "TODAS" Then
            iNroFilial = 0
        Else
            iNroFilial = CShort(cbFilial.Text)
        End If
    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        On Error GoTo TratErro
        Dim iPos As Short
        Dim lCodAgrupMatr As String = ""
        Dim bCTTMsg As Boolean
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        ' InStr is 1-based, so for "AB-x" iPos is 3 and Left takes the 2 characters "AB" as the
        ' grouping code.
        iPos = InStr(Me.cbTpPess.Text, "-")
        If iPos > 0 Then
            lCodAgrupMatr = Microsoft.VisualBasic.Left(Me.cbTpPess.Text, iPos - 1)
            ' The field is cleared before the lookup so that a failed lookup leaves it empty
            ' rather than holding the previous selection's value.
            Me.sCodAgrupMatr = ""
            bCTTMsg = CR77Lib.oFAD.CR_fGetAgrupMatricula(lCodAgrupMatr, sCodAgrupMatr)
        Else
            Me.sCodAgrupMatr = ""
        End If
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' On any error the message is shown and the pointer is restored, since the normal exit path is
' skipped.
TratErro:
        iPos = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Busca")
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        ' Indice is stored on PL1 so that PL1_Change can tell which lookup answered.
        Me.PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        Me.PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        Me.PL1.Indice = Index


        Select Case Index
            Case 0 'Lotação 
                ' Lotação needs one specific branch; with "TODAS" the message is shown, the
                ' pointer is reset and focus returns to the combo, and the picklist is not opened.
                If Me.iNroFilial = 0 Then
                    Call CR77Lib.oErr.CR_Msg(577, 16, "Crítica")
                    Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
                    Me.cbFilial.SetFocus()
                    Exit Sub
                End If


                ' Lotação uses Tipo 3, which is driven by company, branch, restriction and user;
                ' the other cases use Tipo 0, which is given a table, its fields and orderings.
                Me.PL1.Tipo = 3
                Me.PL1.Titulo = "Lotação"
                Me.PL1.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                Me.PL1.NroFilial = Me.iNroFilial
                Me.PL1.Restricao = CR77Lib.oModObj.CR_TipoRestricao
                Me.PL1.UserGrupo = CR77LibLogin.HSIS.UsrNivel
                Me.PL1.UserID = CR77LibLogin.HSIS.UsrNome
            Case 1 ' Curso 
                With Me.PL1
                    .Tipo = 0
                    .Titulo = "Cursos"
                    .Campo1 = "crsCodCurso"
                    .Campo2 = "crsTituloCurso"
                    ' Single quotes in the company code are doubled to keep it one string literal;
                    ' only courses with crsHabilitado 0 or null are listed.
                    .Sql = "TRN_CURSO WHERE crsCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
                    .SqlOrdCod = "ORDER BY crsCodCurso ASC"
                    .SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"
                End With
            ' PL1_Change has no branch for index 2, so a pick made here fills no field.
            Case 2
                Me.PL1.Tipo = 0
                Me.PL1.Titulo = "Estrutura Lotação"
                Me.PL1.Campo1 = "eslLotacaoNroSeql"
                Me.PL1.Campo2 = "eslLotacaoDenominacao"
                Me.PL1.Sql = "ESTRUTURA_LOTACAO"
                Me.PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"

            Case 3 'Cargos
                With PL1
                    .Tipo = 0
                    .Titulo = "Cargos"
                    .Campo1 = "CodCargo"
                    .Campo2 = "Denominacao"
                    .Sql = "CES_CARGO WHERE CodEmpresa='" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "' AND Habilitado=0"
                    ' When cargo codes are numeric, the code is cast to a number in the SQL
                    ' dialect of the database class. Without the cast a text sort would put "10"
                    ' before "9".
                    If CR77Lib.oModObj.CR_f76CodCargoNumerico Then
                        Select Case CR77LibLogin.HSIS.BDClasse
                            Case 0
                                .SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                            Case 1
                                .SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                            Case 2, 3, 4
                                .SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                            Case Else
                                .SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                        End Select
                    Else
                        .SqlOrdCod = "ORDER BY Codcargo ASC"
                    End If
                    .SqlOrdAlfa = "ORDER BY Denominacao ASC"
                End With

        End Select

        ' Ativa runs for every index, so an index that matches no Case reuses the settings left
        ' from the previous call.
        PL1.Ativa()

    End Sub
    Private Sub sImprime()
        On Error GoTo TratErro1
        Dim sDataIni As String = ""
        Dim sDataFinal As String = ""
        Dim sSqlSele As String

        ' The date filter applies only when both boxes are filled; a single filled box is ignored.
        If CR77Lib.oModObj.GetTextBoxValue(Me.txeDataInicio) <> "" And CR77Lib.oModObj.GetTextBoxValue(Me.txeDataFinal) <> "" Then

            ' When a date is invalid, focus goes to the bad box (the start box when both are invalid).
            If VB6.VB6Methods.IsDate6(Me.txeDataInicio.Text) = False Then
                Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                Me.txeDataInicio.SetFocus()
                Exit Sub
            ElseIf VB6.VB6Methods.IsDate6(Me.txeDataInicio.Text) = True And VB6.VB6Methods.IsDate6(Me.txeDataFinal.Text) = False Then
                Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                Me.txeDataFinal.SetFocus()
                Exit Sub
            ElseIf VB6.VB6Methods.IsDate6(Me.txeDataInicio.Text) = True Then
                ' A negative difference means the final date is earlier than the start date, e.g.
                ' a start one day after the final gives -1, which shows message 238.
                If VB6.VB6VariantMethods.DateDiff6("d", Me.txeDataInicio.Text, Me.txeDataFinal.Text) < 0 Then
                    Call CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
                    Me.txeDataInicio.SetFocus()
                    Exit Sub
                End If
            End If

            sDataIni = Me.txeDataInicio.Text
            sDataFinal = Me.txeDataFinal.Text
        End If

        ' The branch is recomputed from the current combo text instead of relying on the Click
        ' handler having run.
        If Me.cbFilial.Text = "TODAS" Then
            iNroFilial = 0
        Else
            iNroFilial = CShort(Me.cbFilial.Text)
        End If

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        With Report1
            .LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

            sSqlSele = ""
            ' The base formula always excludes last situation '3' and ties cargo, lotação and
            ' curso companies to the company descriptor; the optional filters are appended after
            ' it.
            sSqlSele = sSqlSele & " Trim({MATRICULA_EXTERNA.MTEULTSITUACAO}) <> '3' And (Trim({CES_CARGO.CodEmpresa})=''  Or {CES_CARGO.CodEmpresa}={EMPRESA_DESCRITOR.dcrCodEmpCargo}) "
            sSqlSele = sSqlSele & " And {LOTACAO.LOTCODEMPRESA}={EMPRESA_DESCRITOR.DCRCODEMPLOTAC} And {CRL_TREINAMENTO.CODEMPRESA}={EMPRESA_DESCRITOR.DCRCODEMPCURSO}"
            If Me.txCodLotacao.Text.Trim() <> "" Then
                ' Quotes in each typed code are doubled so the value stays a single literal inside
                ' the formula.
                sSqlSele &= " And {PESSOA_FUNC.pfuCodLotacao} = '" & Replace(Me.txCodLotacao.Text, "'", "''") & "' "
            End If
            If Me.txCodCargo.Text.Trim() <> "" Then
                sSqlSele &= " AND {PESSOA_FIS_FUNC.pffCodCargo} = '" & Replace(Me.txCodCargo.Text, "'", "''") & "' "
            End If
            If Me.txCodCurso.Text.Trim() <> "" Then
                sSqlSele &= " AND {TRN_EVENTO.eveCodCurso} = '" & Replace(Me.txCodCurso.Text, "'", "''") & "' "
            End If
            If sDataIni.Trim() <> "" And (sDataFinal.Trim() <> "") Then
                ' Each date is split into year, month and day for Date(y,m,d), so the formula does
                ' not depend on how the date text is written.
                sSqlSele &= "AND ({TRN_EVENTO.eveDataVencimento} >= CDate('' & Date(" & CDate(sDataIni).Year & "," & CDate(sDataIni).Month & "," & CDate(sDataIni).Day & "))"
                sSqlSele &= " AND {TRN_EVENTO.eveDataVencimento} <= CDate('' & Date(" & CDate(sDataFinal).Year & "," & CDate(sDataFinal).Month & "," & CDate(sDataFinal).Day & "))) "
            End If


            If sSqlSele.Trim() <> "" Then
                .SelectionFormula = sSqlSele
            End If
            ' The company name is passed to the report formula NomEmpr, with its quotes doubled.
            .SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)

            .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtcvct", False, 0)
            ' Action(1) returning False means the run failed; the report manager's own code and
            ' message are then shown.
            If Not .Action(1) Then
                Dim X As Short
                X = CR77Lib.oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
            End If
        End With

' A normal finish falls through to this label to reset the pointer. TratErro1 shows the error and
' resumes here, so the pointer is reset on both paths.
TratErro:
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
TratErro1:
        Dim iRet As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume TratErro
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TratErro
        Dim iResp As Short
        ' Only the "SAI" and "IMPRIME" keys act; errors raised by sImprime or the unload are
        ' reported under "Operação".
        Select Case Button.Key
            Case "SAI"
                VB6.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select
        Exit Sub
TratErro:
        iResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Try
            CR77Lib.setaHelpContextID(Me)
            Me.Icon = CR77LibView.FMDI.Icon
            Me.Top = 200
            Me.Left = 2500
            Me.lblNomeLotacao.Text = ""
            Me.lblNomeCargo.Text = ""
            Me.lblDenomCurso.Text = ""
            ' A fresh report manager is created on each load before its preview settings are
            ' applied.
            Report1 = New CRRelMgr80.CRGerenciadorRelatorios
            Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Controle de vencimento de treinamentos")
            Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 1)
            Call CR77Lib.oModObj.CR_sCarregaTpPess(cbTpPess, 5)
            ' The first person type is preselected only when the list has items, which avoids an
            ' invalid index on an empty list.
            If cbTpPess.ListCount > 0 Then cbTpPess.ListIndex = 0
            Call Me.CRTBAR1.CR_SetBarra("0000001")

        Catch ex As Exception
            Dim iRet As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Operação", 0)
        End Try
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Unload proceeds even if releasing the report fails.
        On Error Resume Next
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        Report1 = Nothing
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A cancelled or empty pick (Status False) clears the code and name for that index and
        ' leaves them blank.
        If Status = False Then
            Select Case Indice
                Case 0
                    Me.txCodLotacao.Text = ""
                    Me.lblNomeLotacao.Caption = ""
                Case 1
                    Me.txCodCurso.Text = ""
                    Me.lblDenomCurso.Caption = ""
                Case 3
                    Me.txCodCargo.Text = ""
                    Me.lblNomeCargo.Caption = ""
            End Select
            Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        ' On success, Retorno1 fills the code box that sImprime filters on and Retorno2 fills the
        ' descriptive label.
        Select Case Indice
            Case 0
                Me.txCodLotacao.Text = CStr(Me.PL1.Retorno1)
                Me.lblNomeLotacao.Caption = CStr(Me.PL1.Retorno2)
            Case 1
                Me.txCodCurso.Text = CStr(Me.PL1.Retorno1)
                Me.lblDenomCurso.Caption = CStr(Me.PL1.Retorno2)
            Case 3
                Me.txCodCargo.Text = CStr(Me.PL1.Retorno1)
                Me.lblNomeCargo.Caption = CStr(Me.PL1.Retorno2)
        End Select
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        Dim iRet As Short
        ' Picklist errors are routed to the shared handler, and the hourglass set in cmdPLst_Click
        ' is reset.
        iRet = CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
