' Builds and prints a report filtered by company, branch, person type, matriculation range and
' lotação range, with an option that adds a filter on mteUltSituacao. Form_Load fills the company,
' branch and person-type combos, with lfLoading raised so the company click handler stays idle.
' Changing company, branch or person type clears the chosen matriculations, because those codes
' only hold within that context. The text boxes are filled by typing and pressing Enter, or
' through the PL1 pick list, whose Indice (0–3) routes the result back in PL1_Change. sImprime
' validates the fields, turns the same state into a selection formula and header formulas, and
' runs the report.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f76RelatAperfProfissional
	Inherits VBLibrary.VB6Form
	
    ''' <summary>
    ''' Form_Load replaces this instance, so the one created here is never used for printing.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	''' <summary>
	''' Person ids for the start and end matriculations, found by CR_fGetMatrOuPessoa; 0 means none
	''' chosen, and a negative result means the lookup failed.
	''' </summary>
	Private lCodPessoaI As Integer
	Private lCodPessoaF As Integer
	
	''' <summary>
	''' Grouping code set by the person-type lookup in cbTpPess_Click; it is used by the pick list,
	''' the matriculation lookups and the report filter.
	''' </summary>
	Private sCodAgrupMatr As String = ""
	Private sTipoPessoa As String = ""
	
	Private sCodEmp As String = ""
    Private sNomEmp As String = ""
	''' <summary>
	''' Held at -1 while Form_Load fills the combos, so that selecting the default company does not
	''' run cbEmpresa_Click; it is 0 afterwards.
	''' </summary>
	Private lfLoading As Short

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_003, cmdPLst_002, cmdPLst_001, cmdPLst_000})
        Me.ObjectIsInitializing = False
    End Sub
	
	Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
		Dim sCombo As String
        sCombo = ""
		
        If lfLoading = 0 Then
			
            sCombo = cbEmpresa.Text
            ' Items look like "code - name": for "12 - Norte", p = 4, so Left(p-2) gives "12" and
            ' Mid(p+2) gives "Norte". Text with no "-" clears both.
            Dim p As Short = InStr(sCombo, "-")

            If p = 0 Then
                sCodEmp = ""
                sNomEmp = ""
            Else
                sCodEmp = VB.Left(sCombo, p - 2)
                sNomEmp = Mid(sCombo, p + 2)
            End If
            oModObj.CR_CodEmpresa = sCodEmp
			
            ' The branch list depends on the company set on oModObj just above, so it is reloaded
            ' after that assignment.
            cbFilial.Clear()
            If P_InsNumMatr = 1 Then
                oModObj.CR_sCarregaFiliais(cbFilial, 1)
            Else
                oModObj.CR_sCarregaFiliais(cbFilial, 0)
            End If
            txMatrI.Text = ""
            txMatrF.Text = ""
            lblMatrI.Caption = ""
            lblMatrF.Caption = ""
            lCodPessoaI = 0
            lCodPessoaF = 0
        End If
		
	End Sub
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		txMatrI.Text = ""
		txMatrF.Text = ""
		lblMatrI.Caption = ""
		lblMatrF.Caption = ""
		lCodPessoaI = 0
		lCodPessoaF = 0
	End Sub
	
	Private Sub cbTpPess_Click() Handles cbTpPess.Click
		Dim sCombo As String
		Dim p As Short
		Dim iRetorno As Short
		
		sCombo = cbTpPess.Text
		p = InStr(sCombo, "-")
		' The type code is the text before the first "-".
		sTipoPessoa = VB.Left(sCombo, p - 1)
		
		' Fills sCodAgrupMatr for the chosen type; the matriculations already entered belonged to
		' the old grouping and are cleared below.
		iRetorno = oFAD.CR_fGetAgrupMatricula(sTipoPessoa, sCodAgrupMatr)
		
		txMatrI.Text = ""
		txMatrF.Text = ""
		lblMatrI.Caption = ""
		lblMatrF.Caption = ""
		lCodPessoaI = 0
		lCodPessoaF = 0
	End Sub
	
	Private Sub sImprime()
        Dim sNomeSubRel As String
        Dim sql As String

        sNomeSubRel = ""
        sql = ""

        On Error GoTo L1

        ' If either matriculation has text, at least one must be numeric; the next block then
        ' rejects a pair where only one side is numeric.
        If VB.Trim(txMatrI.Text) <> "" Or VB.Trim(txMatrF.Text) <> "" Then
            If Not (VB6Methods.IsNumeric6(VB.Trim(txMatrI.Text))) And Not (VB6Methods.IsNumeric6(VB.Trim(txMatrF.Text))) Then
                oErr.CR_Msg(24, 64, "Crítica")
                lblMatrI.Caption = ""
                txMatrI.SetFocus()
                Exit Sub
            End If
        End If

        If Not VB6Methods.IsNumeric6(VB.Trim(txMatrI.Text)) And VB6Methods.IsNumeric6(VB.Trim(txMatrF.Text)) Then
            oErr.CR_Msg(24, 64, "Crítica")
            lblMatrI.Caption = ""
            txMatrI.SetFocus()
            Exit Sub
        ElseIf VB6Methods.IsNumeric6(VB.Trim(txMatrI.Text)) And Not VB6Methods.IsNumeric6(VB.Trim(txMatrF.Text)) Then
            oErr.CR_Msg(24, 64, "Crítica")
            lblMatrF.Caption = ""
            txMatrF.SetFocus()
            Exit Sub
        End If

        If txLotacI.Text = "" And txLotacF.Text <> "" Then
            oErr.CR_Msg(24, 64, "Crítica")
            txLotacI.SetFocus()
            Exit Sub
        End If
        ' An empty end lotação copies the start, so "A10" alone gives the range A10..A10.
        If txLotacI.Text <> "" And txLotacF.Text = "" Then
            txLotacF.Text = txLotacI.Text
        End If
        ' Hourglass cursor; L0 puts the default cursor back on both the normal path and the error
        ' path.
        Me.MousePointer = 11

        ' An empty subreport name targets the main report before logging on; the loop below logs
        ' on to each subreport in the same way.
        Report1.SubreportToChange = ""
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        'Formula de seleção
        sql = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & VB.Replace(sCodEmp, "'", "''") & "'"

        ' With the checkbox clear, rows whose last situation is '3' are left out; the pick list
        ' and the Enter lookups use the same checkbox.
        If chkDesl.Value = 0 Then
            sql = sql & " AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"
        End If
        ' The matriculation filters apply only when a start is given. By then the checks above
        ' have made both ends numeric, which is why they are joined without quotes.
        If txMatrI.Text <> "" Then
            ' "TODAS" skips the branch filter; any other item is filtered by Val of its text,
            ' meaning the leading number.
            If cbFilial.Text <> "TODAS" Then
                sql = sql & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & Val(cbFilial.Text)
            End If
            sql = sql & " AND {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & VB.Replace(sCodAgrupMatr, "'", "''") & "' and {MATRICULA_EXTERNA.mteCandidato} = " & "0"
            sql = sql & " AND {MATRICULA_EXTERNA.mteNroMatrExterno} >=" & txMatrI.Text
            sql = sql & " AND {MATRICULA_EXTERNA.mteNroMatrExterno} <=" & txMatrF.Text
        End If

        'Lotação

        If txLotacI.Text <> "" Then
            sql = sql & " AND {PESSOA_FUNC.pfuCodLotacao} >='" & VB.Replace(txLotacI.Text, "'", "''") & "'"
            sql = sql & " AND {PESSOA_FUNC.pfuCodLotacao} <='" & VB.Replace(txLotacF.Text, "'", "''") & "'"
        End If

        Report1.SelectionFormula = sql


        ' Header formulas 0–4 carry the company name and both ranges into the report; quoted
        ' values have their apostrophes doubled like the selection formula.
        Report1.SetFormula("NomEmpr= '" & VB.Replace(sNomEmp, "'", "''") & "'", 0)
        Report1.SetFormula("MatrI= " & txMatrI.Text, 1)
        Report1.SetFormula("MatrF= " & txMatrF.Text, 2)
        Report1.SetFormula("LotInic= '" & VB.Replace(txLotacI.Text, "'", "''") & "'", 3)
        Report1.SetFormula("LotFinal= '" & VB.Replace(txLotacF.Text, "'", "''") & "'", 4)

        Report1.ReportFileName = CR_f76MontaNomeExterno("rtappr", False, 0)

        Dim I As Short

        For I = 0 To Report1.GetNSubreports() - 1
            sNomeSubRel = Report1.GetNthSubreportName(I)
            Report1.SubreportToChange = sNomeSubRel
            Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Next

        ' Action(1) returning False shows the report's own error code and message, not a runtime
        ' error.
        If Not Report1.Action(1) Then
            Dim X As Short
            X = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

L0:
        Me.MousePointer = 0
        Exit Sub
        '---------------------
L1:
        Dim z As Short
        z = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0
    End Sub
	
	Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim sCompl As String

		sCompl = ""
		Me.MousePointer = 11
		' Indice is handed back in PL1_Change, where 0/1 fill the lotação boxes and 2/3 fill the
		' matriculation boxes.
		PL1.Indice = Index
		
        Select Case Index
            Case 0, 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTipoLotacao
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                ' Lotações come from P_EmpLotac, not from the selected company, and only rows with
                ' lotHabilitado = 0 are listed.
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & VB.Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            Case 2, 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crTipoMatricula
                PL1.Titulo = "Matrículas"
                ' Uses the same company, grouping, candidate, situation and branch filters that
                ' sImprime puts into the report, so the list offers the matriculations the report
                ' can select.
                sCompl = "MATRICULA_EXTERNA WHERE mteCodEmpresa = '" & VB.Replace(sCodEmp, "'", "''") & "' and mteCodAgrupMatr = '" & VB.Replace(sCodAgrupMatr, "'", "''") & "' and mteCandidato =" & "0"
                If chkDesl.Value = 0 Then
                    sCompl = sCompl & " AND mteUltSituacao<>'3'"
                End If
                If cbFilial.Text <> "TODAS" Then
                    sCompl = sCompl & " and mteNroFilial = " & Val(cbFilial.Text)
                End If
                PL1.Sql = sCompl
                PL1.SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                PL1.SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
        End Select
		
		' The cursor set above is put back to default in PL1_Change.
		PL1.Ativa()
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
        On Error GoTo L1

        ' Toolbar keys: "SAI" closes the form and "IMPRIME" prints; sImprime has its own error
        ' handler.
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select

        Exit Sub

L1:
        Dim X As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        
        Me.Top = 50
        Me.Left = 50

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		
        CRTBAR1.CR_SetBarra("0000001")

        ' A fresh report manager is created for each load and prepared with the form title as
        ' preview caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)
			
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		
		lfLoading = - 1
		
		lblMatrI.Caption = ""
		lblMatrF.Caption = ""
		lblLotacInicial.Caption = ""
		lblLotacFinal.Caption = ""
		
		Me.Top = 250
        Me.Left = 2800

        CR_sCarregaEmpresas(cbEmpresa, HSIS.UsrNome, HSIS.UsrNivel, HSIS.CodEmpresa)

        Dim j As Short
        Dim p As Short
        Dim sCombo As String
        ' Selects the user's company in the combo by comparing the code before " -" in each item.
        For j = 0 To cbEmpresa.ListCount - 1
            sCombo = cbEmpresa.List(j)
            p = InStr(sCombo, "-")
            If VB.Left(sCombo, p - 2) = HSIS.CodEmpresa Then
                cbEmpresa.ListIndex = j
                Exit For
            End If

        Next j
        ' Because lfLoading blocks the click handler, the company code and name are copied
        ' straight from HSIS here.
        sCodEmp = HSIS.CodEmpresa
        sNomEmp = HSIS.NomeEmpresa

        If P_InsNumMatr = 1 Then
            oModObj.CR_sCarregaFiliais(cbFilial, 1)
        Else
            oModObj.CR_sCarregaFiliais(cbFilial, 0)
        End If
        oModObj.CR_sCarregaTpPess(cbTpPess, 2)

        ' From here on, company clicks are handled normally.
        lfLoading = 0

    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
		Me.MousePointer = 11
        Report1 = Nothing
		
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' Status False means the pick-list entry for this index was cleared; True means a row was
        ' picked and Retorno1/Retorno2 hold its code and description.
        If Status = False Then
            'Apagar
            Select Case Indice
                Case 0
                    txLotacI.Text = ""
                    lblLotacInicial.Caption = ""
                Case 1
                    txLotacF.Text = ""
                    lblLotacFinal.Caption = ""
                Case 2
                    txMatrI.Text = ""
                    lblMatrI.Caption = ""
                    lCodPessoaI = 0
                Case 3
                    txMatrF.Text = ""
                    lblMatrF.Caption = ""
                    lCodPessoaF = 0
            End Select
        Else
            'Selecao
            Select Case Indice
                Case 0
                    txLotacI.Text = PL1.Retorno1
                    lblLotacInicial.Caption = PL1.Retorno2
                Case 1
                    txLotacF.Text = PL1.Retorno1
                    lblLotacFinal.Caption = PL1.Retorno2
                Case 2
                    txMatrI.Text = PL1.Retorno1
                    lblMatrI.Caption = PL1.Retorno2
                    ' With P_InsNumMatr = 1 the branch passed is 0; otherwise it is Val of the
                    ' branch text, which gives 0 for "TODAS". Mode 1 is used here whatever chkDesl
                    ' holds.
                    lCodPessoaI = oModObj.CR_fGetMatrOuPessoa(sCodEmp, CShort(If(P_InsNumMatr = 1, 0, Val(cbFilial.Text))), sCodAgrupMatr, 0, CLng(txMatrI.Text), 1, 2)
                Case 3
                    txMatrF.Text = PL1.Retorno1
                    lblMatrF.Caption = PL1.Retorno2
                    lCodPessoaF = oModObj.CR_fGetMatrOuPessoa(sCodEmp, CShort(If(P_InsNumMatr = 1, 0, Val(cbFilial.Text))), sCodAgrupMatr, 0, CLng(txMatrF.Text), 1, 2)
            End Select
        End If

        ' Puts back the cursor that cmdPLst_Click set to hourglass.
        Me.MousePointer = 0

    End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		
		oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
	End Sub
	
	Private Sub txLotacF_Change() Handles txLotacF.Change
		' Emptying the box clears the stale description.
		If txLotacF.Text = "" Then
			lblLotacFinal.Caption = ""
		End If
	End Sub
	
	Private Sub txLotacF_KeyPress(ByRef KeyAscii As Short) Handles txLotacF.KeyPress
		
		' KeyAscii 13 is Enter: a non-blank code is looked up, and an empty name means it is
		' unknown, so message 311 is shown.
		If KeyAscii = 13 Then
			If VB.Trim(txLotacF.Text) <> "" Then
				lblLotacFinal.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txLotacF.Text)
				If lblLotacFinal.Caption = "" Then
                    oErr.CR_Msg(311, 16, "Crítica")
					
				End If
			End If
		End If
	End Sub
	
	Private Sub txLotacI_Change() Handles txLotacI.Change
		If txLotacI.Text = "" Then
			lblLotacInicial.Caption = ""
		End If
	End Sub
	
	''' <summary>
	''' Same Enter lookup as the end lotação, filling the start description.
	''' </summary>
	Private Sub txLotacI_KeyPress(ByRef KeyAscii As Short) Handles txLotacI.KeyPress
		
		If KeyAscii = 13 Then
			If VB.Trim(txLotacI.Text) <> "" Then
				lblLotacInicial.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txLotacI.Text)
				If lblLotacInicial.Caption = "" Then
                    oErr.CR_Msg(311, 16, "Crítica")
				End If
			End If
		End If
	End Sub
	
	Private Sub txMatrF_KeyPress(ByRef KeyAscii As Short) Handles txMatrF.KeyPress
		
		If KeyAscii = 13 Then
            ' The lookup converts the text with CLng, so non-numeric input is rejected first.
            If Not VB6Methods.IsNumeric6(VB.Trim(txMatrF.Text)) Then
                oErr.CR_Msg(24, 64, "Crítica")
                lblMatrF.Caption = ""
                txMatrF.SetFocus()
                Exit Sub
            End If

            If chkDesl.Value = 0 Then 'Busca só matrículas Vigentes
                lCodPessoaF = oModObj.CR_fGetMatrOuPessoa(sCodEmp, CShort(If(P_InsNumMatr = 1, 0, Val(cbFilial.Text))), sCodAgrupMatr, 0, CLng(txMatrF.Text), 3, 2)
            Else 'Busca matr+Desligadas
                lCodPessoaF = oModObj.CR_fGetMatrOuPessoa(sCodEmp, CShort(If(P_InsNumMatr = 1, 0, Val(cbFilial.Text))), sCodAgrupMatr, 0, CLng(txMatrF.Text), 1, 2)
            End If
			
			
			' A negative person id means no matriculation matched; otherwise the person's name is
			' shown as confirmation.
			If lCodPessoaF < 0 Then
                oErr.CR_Msg(128, 16, "Matrícula")
				lblMatrF.Caption = ""
				txMatrF.SetFocus()
			Else
                'OK
                lblMatrF.Caption = oModObj.CR_fGetNomePessoa((lCodPessoaF))
            End If
        End If

    End Sub
	
    Private Sub txMatrI_KeyPress(ByRef KeyAscii As Short) Handles txMatrI.KeyPress
		
        If KeyAscii = 13 Then
            ' Mirrors txMatrF_KeyPress for the start of the range, filling lCodPessoaI and
            ' lblMatrI.
            If Not VB6Methods.IsNumeric6(VB.Trim(txMatrI.Text)) Then
                oErr.CR_Msg(24, 64, "Crítica")
                lblMatrI.Caption = ""
                txMatrI.SetFocus()
                Exit Sub
            End If
            If chkDesl.Value = 0 Then 'Busca só matrículas Vigentes
                lCodPessoaI = oModObj.CR_fGetMatrOuPessoa(sCodEmp, CShort(If(P_InsNumMatr = 1, 0, Val(cbFilial.Text))), sCodAgrupMatr, 0, CLng(txMatrI.Text), 3, 2)
            Else 'Busca matr+Desligadas
                lCodPessoaI = oModObj.CR_fGetMatrOuPessoa(sCodEmp, CShort(If(P_InsNumMatr = 1, 0, Val(cbFilial.Text))), sCodAgrupMatr, 0, CLng(txMatrI.Text), 1, 2)
            End If
			
			
			If lCodPessoaI < 0 Then
                oErr.CR_Msg(128, 16, "Matrícula")
				lblMatrI.Caption = ""
				txMatrI.SetFocus()
			Else
                'OK
                lblMatrI.Caption = oModObj.CR_fGetNomePessoa((lCodPessoaI))
            End If
		End If
		
	End Sub
	
End Class
