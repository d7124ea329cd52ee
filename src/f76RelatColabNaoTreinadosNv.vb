' Fills seven checked lists with filter choices: six from the database and the course statuses
' from fixed text. When the print button is pressed, it turns the checked items into the vt
' arrays, checks the date boxes and builds record-selection formulas for Report1. MontaSelForm
' reads those arrays, so they must be rebuilt before it runs. wCodPessoa is set by the CRMATR1
' answer event and adds a single-person filter while it is not zero. The opColNTrein option picks
' the report file and decides whether the employee filters go to a subreport or to the main
' report.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Friend Class f76RelatColabNaoTreinadosNv
	Inherits VB6Form
	Private Sql As String = ""
	Private dset As ADODB.Recordset
	''' <summary>
	''' Code of the person picked through CRMATR1. Zero means no person filter is added to any
	''' selection formula.
	''' </summary>
	Private wCodPessoa As Integer
	''' <summary>
	''' Each vt array is rebuilt on every print: slot 0 is left empty and the checked items fill
	''' slots 1 onward, so an upper bound of 0 means nothing was checked and MontaSelForm skips that
	''' filter.
	''' </summary>
	Private vtSituacao() As String
	''' <summary>
	''' Holds branch numbers rather than text, so MontaSelForm writes them into the formula without
	''' quotes.
	''' </summary>
	Private vtFilial() As Short
	Private vtLotacao() As String
	Private vtCargo() As String
	Private vtCurso() As String
	Private vtTpPes() As String
	''' <summary>
	''' Holds zero-based positions of checked rows in lstSitCurso, not codes read from the item
	''' text.
	''' </summary>
	Private vtSitCurso() As Short
	Private bExisteValidade As Boolean
	''' <summary>
	''' Form_Load replaces this instance with a new one before the form is used.
	''' </summary>
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

	''' <summary>
	''' Runs pSql on HSIS.BDConexao with one adVarChar input bound to its single "?". The size is at
	''' least 1, so an empty value still gives a valid parameter: "000" gets size 3 and "" gets size
	''' 1. Prefixing "" makes a Nothing value bind as an empty string.
	''' </summary>
	Private Function fExecutaComParametro(ByVal pSql As String, ByVal pValor As String) As ADODB.Recordset
		Dim oCmd As New ADODB.Command
		oCmd.ActiveConnection = HSIS.BDConexao
		oCmd.CommandText = pSql
		oCmd.Parameters.Append(oCmd.CreateParameter("Valor", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(pValor)), "" & pValor))
		Return oCmd.Execute()
	End Function
	
	''' <summary>
	''' Lists the courses of company P_EmpCurso as "code-title". The print handler takes the text
	''' before the first hyphen as the course code.
	''' </summary>
	Private Sub sCarregaCursos(ByRef pLstCurso As VB6CheckedListBox)
		
		Dim sSql As String = ""
		On Error GoTo TrataErro
		
		sSql = "SELECT crsCodCurso, crsTituloCurso FROM TRN_CURSO"
		sSql = sSql & " WHERE crsCodEmpresa=?"
        ' A null flag is treated like 0, so those courses are listed too.
        sSql = sSql & " AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
		sSql = sSql & " ORDER BY crsCodCurso ASC"
		
		Dim TBTemp As ADODB.Recordset = fExecutaComParametro(sSql, CR77Lib.P_EmpCurso)
		
		' The list is cleared only after the query returns; if the query raises, the error path
		' skips to Sai and the old items remain.
		pLstCurso.Clear()
		
		Do While Not TBTemp.EOF
			pLstCurso.AddItem(TBTemp.Fields("crsCodCurso").Value & "-" & TBTemp.Fields("crsTituloCurso").Value)
			TBTemp.MoveNext()
		Loop 
' Reached both after the loop and from the error path, so the recordset is closed whichever way
' the load ends.
Sai: 
		If Not TBTemp Is Nothing Then
			TBTemp.Close()
		End If
		TBTemp = Nothing
		
		sSql = ""
		
		Exit Sub
TrataErro: 
		' A result of 5 from CR_TrataErros resumes at the statement after the failing one, unless
		' the query left no recordset. Any other result ends the load through Sai, which closes it.
		Dim ErrNum As Short = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Cursos")
		If ErrNum = 5 AndAlso Not TBTemp Is Nothing Then
			Resume Next
		End If
		Resume Sai
		
	End Sub
	
	''' <summary>
	''' Lists enabled positions of company P_EmpCargo. Rows whose Habilitado is null fail the "=0"
	''' test in SQL and are left out.
	''' </summary>
	Private Sub sCarregaCargos(ByRef pLstCargo As VB6CheckedListBox)
		
		Dim sSql As String
		On Error GoTo TrataErro
		
		sSql = "SELECT CodCargo, Denominacao From CES_CARGO"
        sSql = sSql & " WHERE CodEmpresa = ? AND Habilitado=0"
		sSql = sSql & " Order by CodCargo ASC"
		
		Dim TBTemp As ADODB.Recordset = fExecutaComParametro(sSql, CR77Lib.P_EmpCargo)
		
        pLstCargo.Clear()
		
		Do While Not TBTemp.EOF
			' The code is padded to 8 characters before " - ". For code "AB" the item begins "AB"
			' plus six spaces, then " - " and the name. The print handler cuts at the first hyphen
			' and trims, which gives back "AB".
			pLstCargo.AddItem(VB.Left(Trim(TBTemp.Fields("CodCargo").Value) & Space(8), 8) & " - " & TBTemp.Fields("Denominacao").Value)
			TBTemp.MoveNext()
		Loop 
Sai: 
		If Not TBTemp Is Nothing Then
			TBTemp.Close()
		End If
		TBTemp = Nothing
		Exit Sub
TrataErro: 
		Dim ErrNum As Short = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Cargos")
		If ErrNum = 5 AndAlso Not TBTemp Is Nothing Then
			Resume Next
		End If
		Resume Sai
		
	End Sub
	
	''' <summary>
	''' Index 1 to 7 selects the course, position, lotação, branch, situation, person-type or
	''' course-status list. Every item of that list is unchecked and the highlight returns to the
	''' first row.
	''' </summary>
	Private Sub cmdDesmarca_Click(ByRef Index As Short)
		
		Dim iCont As Short
		Select Case Index
			Case 7
				For iCont = 0 To lstSitCurso.ListCount - 1
					lstSitCurso.Selected(iCont) = False
				Next iCont 
				lstSitCurso.ListIndex = 0
			Case 6
				For iCont = 0 To LstTpPes.ListCount - 1
					LstTpPes.Selected(iCont) = False
				Next iCont 
				LstTpPes.ListIndex = 0
			Case 5
				For iCont = 0 To LstSituacao.ListCount - 1
					LstSituacao.Selected(iCont) = False
				Next iCont 
				LstSituacao.ListIndex = 0
			Case 4
				For iCont = 0 To LstFilial.ListCount - 1
					LstFilial.Selected(iCont) = False
				Next iCont 
				LstFilial.ListIndex = 0
			Case 3
				For iCont = 0 To LstLotacao.ListCount - 1
					LstLotacao.Selected(iCont) = False
				Next iCont 
				LstLotacao.ListIndex = 0
            Case 2
                For iCont = 0 To LstCargo.ListCount - 1
                    LstCargo.Selected(iCont) = False
                Next iCont
                LstCargo.ListIndex = 0
            Case 1
                For iCont = 0 To LstCurso.ListCount - 1
                    LstCurso.Selected(iCont) = False
                Next iCont
                LstCurso.ListIndex = 0
        End Select
		
	End Sub
	
    ''' <summary>
    ''' Uses the same index-to-list mapping as cmdDesmarca_Click, but checks every item instead.
    ''' </summary>
    Private Sub cmdMarca_Click(ByRef Index As Short)

        Dim iCont As Short
        Select Case Index
            Case 7
                For iCont = 0 To lstSitCurso.ListCount - 1
                    lstSitCurso.Selected(iCont) = True
                Next iCont
                lstSitCurso.ListIndex = 0
            Case 6
                For iCont = 0 To LstTpPes.ListCount - 1
                    LstTpPes.Selected(iCont) = True
                Next iCont
                LstTpPes.ListIndex = 0
            Case 5
                For iCont = 0 To LstSituacao.ListCount - 1
                    LstSituacao.Selected(iCont) = True
                Next iCont
                LstSituacao.ListIndex = 0
            Case 4
                For iCont = 0 To LstFilial.ListCount - 1
                    LstFilial.Selected(iCont) = True
                Next iCont
                LstFilial.ListIndex = 0
            Case 3
                For iCont = 0 To LstLotacao.ListCount - 1
                    LstLotacao.Selected(iCont) = True
                Next iCont
                LstLotacao.ListIndex = 0
            Case 2
                For iCont = 0 To LstCargo.ListCount - 1
                    LstCargo.Selected(iCont) = True
                Next iCont
                LstCargo.ListIndex = 0
            Case 1
                For iCont = 0 To LstCurso.ListCount - 1
                    LstCurso.Selected(iCont) = True
                Next iCont
                LstCurso.ListIndex = 0
        End Select

    End Sub
	''' <summary>
	''' Shows the selector's error under the title "Seleção de Matrícula"; the returned value is not
	''' used.
	''' </summary>
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
		Dim CtrlPressionado As Short = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
	End Sub
	
	''' <summary>
	''' A failed or cancelled answer sets the code to 0, which drops the person filter from the next
	''' print. The mouse pointer is restored in both cases.
	''' </summary>
	Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
		
        If Status Then
            wCodPessoa = CRMATR1.CR_oCodPessoa
        Else
            wCodPessoa = 0
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        Dim pilha As New Stack(Of Integer)

        On Error GoTo TrataErro

        Dim i As Short
        Dim iRes As Short
        Dim sSelForm As String
        Dim sSelForm2 As String
        Dim iNsr As Short
        Dim iCont As Short
        Dim sSubNome As String
        Dim oCampo As CRRelMgr80.CRObjeto

        Select Case button.Key
            ' Closes the form and ends the handler before any filter work is done.
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            ' The print path runs in this order: rebuild every filter array from the checked
            ' items, validate the date boxes, choose the report file, set the formulas, and run
            ' Report1.Action(1).
            Case "IMPRIME"

                '============ Monta Filtro do Report de Treinados ===========

                'SITUACAO
                ReDim Preserve vtSituacao(0)
                For iCont = 0 To LstSituacao.ListCount - 1
                    If LstSituacao.Selected(iCont) Then
                        iRes = iRes + 1
                        ReDim Preserve vtSituacao(iRes)
                        ' The text before the first hyphen goes through Val, so "01-..." is stored
                        ' as "1". That lets the test below compare it with "1".
                        vtSituacao(iRes) = Val(Trim(VB.Mid(LstSituacao.List(iCont), 1, InStr(1, LstSituacao.List(iCont), "-", vbBinaryCompare) - 1)))
                        ' Existente para compatibilizar afastamentos de mais
                        ' de 1 dia
                        If vtSituacao(iRes) = "1" Then
                            ' Checking situations 1 and 3 gives slots 1 to 3 holding "1", "  " and
                            ' "3". All three go into the same In list.
                            iRes = iRes + 1
                            ReDim Preserve vtSituacao(iRes)
                            vtSituacao(iRes) = "  "
                        End If
                    End If
                Next iCont

                'FILIAL
                ReDim Preserve vtFilial(0)
                iRes = 0
                For iCont = 0 To LstFilial.ListCount - 1
                    If LstFilial.Selected(iCont) Then
                        iRes = iRes + 1
                        ReDim Preserve vtFilial(iRes)
                        ' Branch items begin with the number formatted to width 4 by
                        ' CR_fAjustaDireita, so Val of the first four characters gives the branch
                        ' number back.
                        vtFilial(iRes) = Val(VB.Mid(LstFilial.List(iCont), 1, 4))
                    End If
                Next iCont

                'LOTACAO
                ReDim Preserve vtLotacao(0)
                iRes = 0
                For iCont = 0 To LstLotacao.ListCount - 1
                    If LstLotacao.Selected(iCont) Then
                        iRes = iRes + 1
                        ReDim Preserve vtLotacao(iRes)
                        ' Trim removes the padding that sCarregaLotacoes adds before the hyphen.
                        vtLotacao(iRes) = Trim(VB.Mid(LstLotacao.List(iCont), 1, InStr(1, LstLotacao.List(iCont), "-", vbBinaryCompare) - 1))

                    End If
                Next iCont

                'CARGO
                ReDim Preserve vtCargo(0)
                iRes = 0
                For iCont = 0 To LstCargo.ListCount - 1
                    If LstCargo.Selected(iCont) Then
                        iRes = iRes + 1
                        ReDim Preserve vtCargo(iRes)
                        vtCargo(iRes) = Trim(VB.Mid(LstCargo.List(iCont), 1, InStr(1, LstCargo.List(iCont), "-", vbBinaryCompare) - 1))
                    End If
                Next iCont

                'CURSO
                ReDim Preserve vtCurso(0)
                iRes = 0
                For iCont = 0 To LstCurso.ListCount - 1
                    If LstCurso.Selected(iCont) Then
                        iRes = iRes + 1
                        ReDim Preserve vtCurso(iRes)
                        vtCurso(iRes) = Trim(VB.Mid(LstCurso.List(iCont), 1, InStr(1, LstCurso.List(iCont), "-", vbBinaryCompare) - 1))
                    End If
                Next iCont

                'TIPO DE PESSOA
                ReDim Preserve vtTpPes(0)
                iRes = 0
                For iCont = 0 To LstTpPes.ListCount - 1
                    If LstTpPes.Selected(iCont) Then
                        iRes = iRes + 1
                        ReDim Preserve vtTpPes(iRes)
                        vtTpPes(iRes) = Trim(VB.Mid(LstTpPes.List(iCont), 1, InStr(1, LstTpPes.List(iCont), "-", vbBinaryCompare) - 1))
                    End If
                Next iCont

                'SITUAÇÃO DO CURSO
                ReDim Preserve vtSitCurso(0)
                iRes = 0
                For iCont = 0 To lstSitCurso.ListCount - 1
                    If lstSitCurso.Selected(iCont) Then
                        iRes = iRes + 1
                        ReDim Preserve vtSitCurso(iRes)
                        ' The stored value is the row position: "Em Andamento" is 0 and "Não
                        ' Participou" is 5. Reordering the AddItem calls in Form_Load changes
                        ' which status each number selects.
                        vtSitCurso(iRes) = iCont
                    End If
                Next iCont

                'DATAS DE ADMISSÃO
                If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtAdmI)) <> "" Or Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtAdmF)) <> "" Then
                    If Not VB6Methods.IsDate6(mskDtAdmI.FormattedText) Then
                        iRes = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDtAdmI.SetFocus()
                        Exit Sub
                    ElseIf Not VB6Methods.IsDate6(mskDtAdmF.FormattedText) Then
                        iRes = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDtAdmF.SetFocus()
                        Exit Sub
                    End If
                End If

                'DATAS DO CURSO
                If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtCursoI)) <> "" Or Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtCursoF)) <> "" Then
                    If Not VB6Methods.IsDate6(mskDtCursoI.FormattedText) Then
                        iRes = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDtCursoI.SetFocus()
                        Exit Sub
                    ElseIf Not VB6Methods.IsDate6(mskDtCursoF.FormattedText) Then
                        iRes = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDtCursoF.SetFocus()
                        Exit Sub
                    End If
                End If



                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

                ' Clearing the target subreport and the subreport list keeps a repeated print from
                ' carrying over the subreport added last time.
                Report1.SubreportToChange = ""
                Report1.ClearSubRelatorios()

                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

                ' Only the opColNTrein(0) path keeps this file name; the other path replaces it
                ' further down.
                If opVerif(0).Value Then 'Cargos x Curso
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtntre", False, 0)
                Else 'Geral
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtntcr", False, 0)
                End If

                'opColNTrein - Colaboradores Não Treinados - RTNTRE
                If opColNTrein(0).Value Then
                    'Força o usuário a fazer a Seleção de Cursos
                    sSelForm2 = "{TRN_CURSO.crsCodEmpresa} = '" & CR77Lib.P_EmpCurso & "'"
                    If VB6ArrayMethods.UBound6(vtCurso, 1) > 0 Then
                        For i = 1 To VB6ArrayMethods.UBound6(vtCurso, 1)
                            If i = 1 Then
                                sSelForm2 = sSelForm2 & " AND {TRN_CURSO.crsCodCurso} In ['" & vtCurso(i) & "'"
                            Else
                                sSelForm2 = sSelForm2 & ",'" & vtCurso(i) & "'"
                            End If
                        Next i
                        sSelForm2 = sSelForm2 & "]"
                    End If
                    Report1.SelectionFormula = sSelForm2
                    ' Single quotes in the company name are doubled so they cannot end the quoted
                    ' formula text.
                    Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    If CR77Lib.oLib.CR_fIsDate(mskDtAdmI.FormattedText) And CR77Lib.oLib.CR_fIsDate(mskDtAdmF.FormattedText) Then
                        Report1.SetFormula("Admissoes= 'Admissões: " & mskDtAdmI.FormattedText & " a " & mskDtAdmF.FormattedText & "'", 1)
                    End If

                    Dim subReport As New CRRelMgr80.CRSubRelatorio

                    'Cria a seleção e showValues do subreport, se houver
                    sSelForm = ""
                    ' When chkGeral is unchecked, records are limited to the current company
                    ' HSIS.CodEmpresa.
                    If chkGeral.Value = 0 Then
                        sSelForm = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"
                    End If
                    If wCodPessoa <> 0 Then
                        If sSelForm <> "" Then
                            sSelForm = sSelForm & " AND "
                        End If
                        sSelForm = sSelForm & " {MATRICULA_EXTERNA.mteCodPessoa}=" & wCodPessoa
                    End If
                    ' MontaSelForm overwrites sSelForm2, which is safe because the course formula
                    ' was already assigned above. Every fragment it writes starts with " AND ", so
                    ' when sSelForm is empty the first five characters are cut: " AND {X} In [1]"
                    ' becomes "{X} In [1]".
                    MontaSelForm(sSelForm2)
                    If sSelForm = "" Then
                        If sSelForm2 <> "" Then
                            subReport.SeletionFormula = Mid(sSelForm2, 6)
                        Else
                            subReport.SeletionFormula = ""
                        End If
                    Else
                        subReport.SeletionFormula = sSelForm & sSelForm2
                    End If

                    subReport.Nome = "rtntre2.rpt"

                    Dim oCampos As New Collection

                    oCampo = New CRRelMgr80.CRObjeto

                    oCampo.Nome = "CriClassif"
                    ' OptCrit(2) gives 2, OptCrit(3) gives 3, and any other choice gives 1.
                    If OptCrit(2).Value Then
                        oCampo.Valor = 2
                    ElseIf OptCrit(3).Value Then
                        oCampo.Valor = 3
                    Else
                        oCampo.Valor = 1
                    End If
                    oCampos.Add(oCampo)

                    If CR77Lib.oLib.CR_fIsDate(mskDataValidade.FormattedText) Then
                        oCampo = New CRRelMgr80.CRObjeto
                        oCampo.Nome = "DtValidade"
                        ' A validity date of year Y, month M and day D is passed as the text
                        ' date(Y,M,D).
                        oCampo.Valor = "date(" & Year(CDate(mskDataValidade.FormattedText)) & "," & Month(CDate(mskDataValidade.FormattedText)) & "," & Day(CDate(mskDataValidade.FormattedText)) & ")"
                        oCampos.Add(oCampo)
                        oCampo = Nothing
                    End If

                    ' DataInicio and DataFinal are always added: quoted dates when both boxes are
                    ' valid, otherwise ''. In this mode opColNTrein_Click empties the course
                    ' boxes, so '' is the usual value.
                    If CR77Lib.oLib.CR_fIsDate(mskDtCursoI.FormattedText) And CR77Lib.oLib.CR_fIsDate(mskDtCursoF.FormattedText) Then
                        oCampo = New CRRelMgr80.CRObjeto
                        oCampo.Nome = "DataInicio"
                        oCampo.Valor = "'" & mskDtCursoI.FormattedText & "'"
                        oCampos.Add(oCampo)
                        oCampo = Nothing

                        oCampo = New CRRelMgr80.CRObjeto
                        oCampo.Nome = "DataFinal"
                        oCampo.Valor = "'" & mskDtCursoF.FormattedText & "'"
                        oCampos.Add(oCampo)
                        oCampo = Nothing
                    Else
                        oCampo = New CRRelMgr80.CRObjeto

                        oCampo.Nome = "DataInicio"
                        oCampo.Valor = "''"
                        oCampos.Add(oCampo)
                        oCampo = Nothing

                        oCampo = New CRRelMgr80.CRObjeto

                        oCampo.Nome = "DataFinal"
                        oCampo.Valor = "''"
                        oCampos.Add(oCampo)
                        oCampo = Nothing
                    End If

                    subReport.Formulas = oCampos

                    Report1.AddSubRelatorio(subReport)

                    ' Every subreport except "logo" is made the target in turn. It gets the same
                    ' server log-on, the same selection and the same CriClassif value.
                    iNsr = Report1.GetNSubreports()

                    For iCont = 0 To iNsr - 1
                        sSubNome = Report1.GetNthSubreportName(iCont)
                        If sSubNome <> "logo" Then

                            Report1.SubreportToChange = sSubNome
                            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

                            'Cria a seleção do subreport, se houver
                            sSelForm = ""
                            If chkGeral.Value = 0 Then
                                sSelForm = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"
                            End If
                            If wCodPessoa <> 0 Then
                                If sSelForm <> "" Then
                                    sSelForm = sSelForm & " AND "
                                End If
                                sSelForm = sSelForm & " {MATRICULA_EXTERNA.mteCodPessoa}=" & wCodPessoa
                            End If
                            MontaSelForm(sSelForm2)
                            If sSelForm = "" Then
                                If sSelForm2 <> "" Then
                                    Report1.SelectionFormula = Mid(sSelForm2, 6)
                                Else
                                    Report1.SelectionFormula = ""
                                End If
                            Else
                                Report1.SelectionFormula = sSelForm & sSelForm2
                            End If
                            If OptCrit(2).Value Then
                                Report1.SetFormula("CriClassif= 2", 0)
                            ElseIf OptCrit(3).Value Then
                                Report1.SetFormula("CriClassif= 3", 0)
                            Else
                                Report1.SetFormula("CriClassif= 1", 0)
                            End If
                        End If
                    Next iCont
                Else 'RTTRCL
                    'Cria a seleção e showValues do relatório
                    sSelForm = ""
                    If chkGeral.Value = 0 Then
                        sSelForm = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"
                    End If
                    If wCodPessoa <> 0 Then
                        If sSelForm <> "" Then
                            sSelForm = sSelForm & " AND "
                        End If
                        sSelForm = sSelForm & " {MATRICULA_EXTERNA.mteCodPessoa}=" & wCodPessoa
                    End If
                    MontaSelForm(sSelForm2)
                    If sSelForm = "" Then
                        If sSelForm2 <> "" Then
                            Report1.SelectionFormula = Mid(sSelForm2, 6)
                        Else
                            Report1.SelectionFormula = ""
                        End If
                    Else
                        Report1.SelectionFormula = sSelForm & sSelForm2
                    End If
                    If OptCrit(2).Value Then
                        Report1.SetFormula("CriClassif= 2", 0)
                    ElseIf OptCrit(3).Value Then
                        Report1.SetFormula("CriClassif= 3", 0)
                    Else
                        Report1.SetFormula("CriClassif= 1", 0)
                    End If
                    Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)
                    If CR77Lib.oLib.CR_fIsDate(mskDtAdmI.FormattedText) And CR77Lib.oLib.CR_fIsDate(mskDtAdmF.FormattedText) Then
                        Report1.SetFormula("Admissoes= 'Admissões: " & mskDtAdmI.FormattedText & " a " & mskDtAdmF.FormattedText & "'", 2)
                    End If
                    If CR77Lib.oLib.CR_fIsDate(mskDtCursoI.FormattedText) And CR77Lib.oLib.CR_fIsDate(mskDtCursoF.FormattedText) Then
                        Report1.SetFormula("Cursos= 'Cursos: " & mskDtCursoI.FormattedText & " a " & mskDtCursoF.FormattedText & "'", 3)
                    End If

                    If Not opColNTrein(0).Value Then
                        ' opCustoIndiv is set only when the box is checked (value 1); otherwise
                        ' the formula is not sent.
                        If chkImpIndiv.Value = 1 Then
                            Report1.SetFormula("opCustoIndiv = '1'", 4)
                        End If
                    End If

                    'rttrcr.RPT - Colaboradores não Treinados, Treinados, etc, no mesmo relatório - Sintético
                    If opColNTrein(1).Value Then
                        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rttrcr", False, 0)
                        'rttrcl.RPT - Colaboradores não Treinados, Treinados, etc, no mesmo relatório - Analítico
                    ElseIf opColNTrein(3).Value Then
                        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("RTreinamentoSitColab", False, 0)
                    Else
                        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rttrcl", False, 0)
                    End If

                End If

                ' A failed run shows the report manager's own error code and message instead of
                ' raising an error.
                If Not Report1.Action(1) Then
                    iRes = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                    GoTo Sai
                End If

        End Select
' Every path after the hourglass ends here, including the error path, so the pointer is always
' restored.
Sai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
' Any runtime error in the handler is shown under "Operação" and then control resumes at Sai.
TrataErro:
        iRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai
        Resume

    End Sub
	
	
	
	''' <summary>
	''' Rebuilds RS from nothing, using the vt arrays and the date boxes. Each filter adds " AND "
	''' followed by an In list, so callers can either append RS or strip its first five characters.
	''' Text codes are quoted and numbers are not: branches 1 and 3 give " AND
	''' {MATRICULA_EXTERNA.mteNroFilial} In [1,3]".
	''' </summary>
	Private Sub MontaSelForm(ByRef RS As String)
		
		Dim i As Integer
		
		RS = ""
		
		If VB6ArrayMethods.UBound6(vtSituacao, 1) > 0 Then
			For i = 1 To VB6ArrayMethods.UBound6(vtSituacao, 1)
				If i = 1 Then
					RS = RS & " AND "
					RS = RS & "{MATRICULA_EXTERNA.mteUltSituacao} In ['" & vtSituacao(i) & "'"
				Else
					RS = RS & ",'" & vtSituacao(i) & "'"
				End If
			Next i
			RS = RS & "]"
		End If
		
		If VB6ArrayMethods.UBound6(vtFilial, 1) > 0 Then
			For i = 1 To VB6ArrayMethods.UBound6(vtFilial, 1)
				If i = 1 Then
					RS = RS & " AND "
					RS = RS & "{MATRICULA_EXTERNA.mteNroFilial} In [" & vtFilial(i)
				Else
					RS = RS & "," & vtFilial(i)
				End If
			Next i
			RS = RS & "]"
		End If
		
		If VB6ArrayMethods.UBound6(vtLotacao, 1) > 0 Then
			For i = 1 To VB6ArrayMethods.UBound6(vtLotacao, 1)
				If i = 1 Then
					RS = RS & " AND "
					RS = RS & "{PESSOA_FUNC.pfuCodLotacao} In ['" & vtLotacao(i) & "'"
				Else
					RS = RS & ",'" & vtLotacao(i) & "'"
				End If
			Next i
			RS = RS & "]"
		End If
		
		If VB6ArrayMethods.UBound6(vtCargo, 1) > 0 Then
			For i = 1 To VB6ArrayMethods.UBound6(vtCargo, 1)
				If i = 1 Then
					RS = RS & " AND "
					RS = RS & "{PESSOA_FIS_FUNC.pffCodCargo} In ['" & vtCargo(i) & "'"
				Else
					RS = RS & ",'" & vtCargo(i) & "'"
				End If
			Next i
			RS = RS & "]"
		End If
		
		' Course and course-status filters are left out in opColNTrein(0) mode, where the course
		' filter is set on the main report instead.
		If Not opColNTrein(0).Value Then
			If VB6ArrayMethods.UBound6(vtCurso, 1) > 0 Then
				For i = 1 To VB6ArrayMethods.UBound6(vtCurso, 1)
					If i = 1 Then
						RS = RS & " AND "
						RS = RS & "{TRN_CURSO.crsCodCurso} In ['" & vtCurso(i) & "'"
					Else
						RS = RS & ",'" & vtCurso(i) & "'"
					End If
				Next i
				RS = RS & "]"
			End If
		End If
		
		If VB6ArrayMethods.UBound6(vtTpPes, 1) > 0 Then
			For i = 1 To VB6ArrayMethods.UBound6(vtTpPes, 1)
				If i = 1 Then
					RS = RS & " AND "
					RS = RS & "{PESSOA_PESS.pesTipoPessoa} In ['" & vtTpPes(i) & "'"
				Else
					RS = RS & ",'" & vtTpPes(i) & "'"
				End If
			Next i
			RS = RS & "]"
		End If
		
		If Not opColNTrein(0).Value Then
			If VB6ArrayMethods.UBound6(vtSitCurso, 1) > 0 Then
				For i = 1 To VB6ArrayMethods.UBound6(vtSitCurso, 1)
					If i = 1 Then
						RS = RS & " AND "
						RS = RS & "{CRL_TREINAMENTO.Situacao} In [" & vtSitCurso(i)
					Else
						RS = RS & "," & vtSitCurso(i)
					End If
				Next i
				RS = RS & "]"
			End If
		End If
		
		' Used only when both admission boxes are valid dates. The range includes both end days
		' and is wrapped in parentheses so it stays one AND term.
		If CR77Lib.oLib.CR_fIsDate(mskDtAdmI.FormattedText) And CR77Lib.oLib.CR_fIsDate(mskDtAdmF.FormattedText) Then
			RS = RS & " AND ({PESSOA_FUNC.pfuDtInicioContrato} >= Date(" & Year(CDate(mskDtAdmI.FormattedText)) & "," & Month(CDate(mskDtAdmI.FormattedText)) & "," & Day(CDate(mskDtAdmI.FormattedText)) & ")"
			RS = RS & " AND {PESSOA_FUNC.pfuDtInicioContrato} <= Date(" & Year(CDate(mskDtAdmF.FormattedText)) & "," & Month(CDate(mskDtAdmF.FormattedText)) & "," & Day(CDate(mskDtAdmF.FormattedText)) & "))"
		End If

        ' The course date range is checked against eveDataTermino for CustomID "CST0002" and
        ' against eveDataInicio for every other value.
        If CR77Lib.oLib.CR_fIsDate(mskDtCursoI.FormattedText) And CR77Lib.oLib.CR_fIsDate(mskDtCursoF.FormattedText) And Not opColNTrein(0).Value Then

            Select Case HSIS.CustomID
                Case "CST0002"
                    RS = RS & " AND ({TRN_EVENTO.eveDataTermino} >= Date(" & Year(CDate(mskDtCursoI.FormattedText)) & "," & Month(CDate(mskDtCursoI.FormattedText)) & "," & Day(CDate(mskDtCursoI.FormattedText)) & ")"
                    RS = RS & " AND {TRN_EVENTO.eveDataTermino} <= Date(" & Year(CDate(mskDtCursoF.FormattedText)) & "," & Month(CDate(mskDtCursoF.FormattedText)) & "," & Day(CDate(mskDtCursoF.FormattedText)) & "))"
                Case Else
                    RS = RS & " AND ({TRN_EVENTO.eveDataInicio} >= Date(" & Year(CDate(mskDtCursoI.FormattedText)) & "," & Month(CDate(mskDtCursoI.FormattedText)) & "," & Day(CDate(mskDtCursoI.FormattedText)) & ")"
                    RS = RS & " AND {TRN_EVENTO.eveDataInicio} <= Date(" & Year(CDate(mskDtCursoF.FormattedText)) & "," & Month(CDate(mskDtCursoF.FormattedText)) & "," & Day(CDate(mskDtCursoF.FormattedText)) & "))"
            End Select
        End If

    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call CR77Lib.setaHelpContextID(Me)
		
		Me.Top = 45
		Me.Left = 840
		
		If CR77Lib.oSegMgr.CR_Restricao = 0 Then
			chkGeral.Enabled = True
		Else
			chkGeral.Enabled = False
		End If
		
		' This test sets the final state of chkGeral, after the CR_Restricao test above. The box
		' is enabled only when P_EmpCurso is "000" and CR_Restricao is 0.
		If CR77Lib.P_EmpCurso = "000" And CR77Lib.oSegMgr.CR_Restricao = 0 Then
			chkGeral.Enabled = True
		Else
			chkGeral.Enabled = False
		End If
		
		'Carregando Listas
		Call sCarregaSituacao(LstSituacao)
		Call sCarregaFiliais(LstFilial)
		Call sCarregaLotacoes(LstLotacao)
		Call sCarregaCargos(LstCargo)
		Call sCarregaCursos(LstCurso)
		Call sCarregaTpPess(LstTpPes)
		
		' These six fixed labels are numbered 0 to 5 by their position, and the print handler
		' sends those numbers as course statuses.
		lstSitCurso.Clear()
		lstSitCurso.AddItem("Em Andamento")
		lstSitCurso.AddItem("Concluído")
		lstSitCurso.AddItem("Abandonado")
		lstSitCurso.AddItem("Incompleto")
		lstSitCurso.AddItem("Inscrito")
		lstSitCurso.AddItem("Não Participou")
		
		Call CRTBAR1.CR_SetBarra("0000001")
		
		' Tab 7 stays disabled until an opColNTrein option other than 0 is clicked.
		SSTab1.TabEnabled(7) = False
		
        With CRLibMatric.MATRIC
            .Candidato = 0
            .Cadastro = 0 ' Cadastro ativo
            .Pessoa = 0 ' Ambas
            .Situacao = 2 ' Todas
            .PermiteSelecao = True
        End With


        ' If the person selector fails to start, the form unloads itself.
        If Not CRLibMatric.CR_fStartMATRIC(Me.CRMATR1) Then
            VB6Methods.Unload6(Me)
        End If


        SSTab1.Tab = 0

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        frDataCurso.Enabled = False

        ' For CustomID "CST0125" the form is taller (518 instead of 494) so the extra option
        ' opColNTrein_003 fits.
        If HSIS.CustomID = "CST0125" Then
            Me.Size = New System.Drawing.Point(596, 518)
            opColNTrein_003.Visible = True
        Else
            Me.Size = New System.Drawing.Point(596, 494)
            opColNTrein_003.Visible = False
        End If

    End Sub
	''' <summary>
	''' Lists every person type with tppPesFisCadastro=1 as "code-name". No company filter applies,
	''' so the query runs without a parameter.
	''' </summary>
	Private Sub sCarregaTpPess(ByRef pLstTpPess As VB6CheckedListBox)
		
		Dim sSql As String = ""
		On Error GoTo TrataErro
		
		sSql = "SELECT * FROM TIPO_PESSOA"
		sSql = sSql & " WHERE tppPesFisCadastro=1"
		sSql = sSql & " ORDER BY tppCodTipoPessoa ASC"
		
		Dim TBTemp = HSIS.BDConexao.Execute(sSql)
		
		pLstTpPess.Clear()
		
		Do While Not TBTemp.EOF
			pLstTpPess.AddItem(TBTemp.Fields("tppCodTipoPessoa").Value & "-" & TBTemp.Fields("tppDenominacao").Value)
			TBTemp.MoveNext()
		Loop 
Sai: 
		If Not TBTemp Is Nothing Then
			TBTemp.Close()
		End If
		TBTemp = Nothing
		
		sSql = ""
		
		Exit Sub
TrataErro: 
		Dim ErrNum As Short = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoa")
		If ErrNum = 5 AndAlso Not TBTemp Is Nothing Then
			Resume Next
		End If
		Resume Sai
		
	End Sub
	''' <summary>
	''' Uses the current company HSIS.CodEmpresa rather than one of the P_Emp values. The branch
	''' number is formatted to width 4 so the print handler can read it back from the first four
	''' characters.
	''' </summary>
	Private Sub sCarregaFiliais(ByRef pLstFilial As VB6CheckedListBox)
        Dim sSql As String = ""
        On Error GoTo TrataErro

        sSql = "SELECT filNroFilial, filNomeFilial FROM FILIAL"
        sSql = sSql & " WHERE filCodEmpresa = ?"
        sSql = sSql & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
        sSql = sSql & " ORDER BY filNroFilial ASC"

        Dim TBTemp As ADODB.Recordset = fExecutaComParametro(sSql, HSIS.CodEmpresa)

        pLstFilial.Clear()

        Do While Not TBTemp.EOF
            pLstFilial.AddItem(CR77Lib.oLib.CR_fAjustaDireita(TBTemp.Fields("FilNroFilial").Value, 4, "") & "-" & TBTemp.Fields("filNomeFilial").Value)
            TBTemp.MoveNext()
        Loop
Sai:
        If Not TBTemp Is Nothing Then
            TBTemp.Close()
        End If
        TBTemp = Nothing

        sSql = ""

        Exit Sub
TrataErro:
        Dim Errnum As Short = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Filiais")
        If Errnum = 5 AndAlso Not TBTemp Is Nothing Then
            Resume Next
        End If
        Resume Sai

    End Sub
	Private Sub sCarregaLotacoes(ByRef pLstLotac As VB6CheckedListBox)
		
		Dim sSql As String = ""
		On Error GoTo TrataErro
		
		sSql = "SELECT lotCodLotacao, lotDenominacao FROM LOTACAO"
		sSql = sSql & " WHERE lotCodEmpresa = ?"
		sSql = sSql & " AND lotHabilitado=0"
		sSql = sSql & " ORDER BY lotCodLotacao ASC"
		
		Dim TBTemp As ADODB.Recordset = fExecutaComParametro(sSql, CR77Lib.P_EmpLotac)
		
		pLstLotac.Clear()
		
		Do While Not TBTemp.EOF
			' For code "L1" the item is "L1" plus eight spaces, then "-" and the name, so the code
			' always takes the first 10 characters.
			pLstLotac.AddItem(VB.Left(Trim(TBTemp.Fields("lotCodlotacao").Value) & Space(10), 10) & "-" & TBTemp.Fields("lotDenominacao").Value)
			TBTemp.MoveNext()
		Loop 
Sai: 
		If Not TBTemp Is Nothing Then
			TBTemp.Close()
		End If
		TBTemp = Nothing
		
		sSql = ""
		
		Exit Sub
TrataErro: 
		Dim ErrNum As Short = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Lotações")
		If ErrNum = 5 AndAlso Not TBTemp Is Nothing Then
			Resume Next
		End If
		Resume Sai
		
	End Sub
	''' <summary>
	''' Lists every row of SITUACAO with no filter. The print handler turns the code before the
	''' hyphen into a number with Val.
	''' </summary>
	Private Sub sCarregaSituacao(ByRef pLstSit As VB6CheckedListBox)
		
		Dim sSql As String = ""
		On Error GoTo TrataErro
		
		sSql = "SELECT cadCodDetAssunto, cadDenominacao"
		sSql = sSql & " FROM"
        sSql = sSql & " SITUACAO"
        sSql = sSql & " ORDER BY cadCodDetAssunto ASC"

        Dim TBTemp = HSIS.BDConexao.Execute(sSql)

        pLstSit.Clear()

        Do While Not TBTemp.EOF
            pLstSit.AddItem(TBTemp.Fields("cadCodDetAssunto").Value & "-" & TBTemp.Fields("cadDenominacao").Value)
            TBTemp.MoveNext()
        Loop
Sai:
        If Not TBTemp Is Nothing Then
            TBTemp.Close()
        End If
        TBTemp = Nothing

        sSql = ""

        Exit Sub
TrataErro:
        Dim ErrNum As Short = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Situações")
        If ErrNum = 5 AndAlso Not TBTemp Is Nothing Then
            Resume Next
        End If
        Resume Sai

    End Sub

    ''' <summary>
    ''' Option 0 enables the verification frame, disables tab 7 and the individual-cost box, and
    ''' empties the course dates. Emptied dates make those boxes fail the date checks, so no course
    ''' dates reach the report. Any other option reverses these settings but leaves the dates as
    ''' they are.
    ''' </summary>
    Private Sub opColNTrein_Click(ByRef Index As Short)
        If Index = 0 Then
            frVerif.Enabled = True
            SSTab1.TabEnabled(7) = False
            chkImpIndiv.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkImpIndiv.Enabled = False
            mskDtCursoI.Text = ""
            mskDtCursoF.Text = ""
            frDataCurso.Enabled = False
        Else
            frVerif.Enabled = False
            SSTab1.TabEnabled(7) = True
            chkImpIndiv.Enabled = True
            frDataCurso.Enabled = True
        End If
    End Sub
End Class
