' Handles the toolbar of a form that prints training reports: one button unloads the form, the
' other collects the selected entries of each list box into form-level arrays, checks the date
' ranges, then configures Report1 and prints it. Each array is filled from index 1 and slot 0 is
' left empty, so an upper bound of 0 means nothing was selected in that list. The opColNTrein
' option buttons choose among three paths: a report with an added subreport and per-subreport
' filters, two ordering variants, or grouped variants, most of which clear every filter array
' except the grouping's own. Each path builds Crystal-style selection formulas from the company,
' the person and the array values, and calls MontaSelForm before the report runs. A runtime error
' at any step goes to one handler, which shows the message and restores the mouse pointer.
Partial Friend Class f76RelatColabNaoTreinadosDP
    Inherits VBLibrary.VB6Form

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim ElmsSitMatric As New Stack(Of Integer)

        ' Any runtime error below, including one raised while parsing a list entry, jumps to
        ' Trata_erro, which reports it and resumes at Trabalho_Fim so the hourglass pointer is
        ' reset.
        On Error GoTo Trata_erro

        ' iRet is used two ways: as the running upper bound while each array is filled, and as the
        ' holder for the return value of the message calls.
        Dim iRet As Short, sWhereL As String = ""
        Dim iCont As Short
        '
        Dim wNomeSub As String = ""
        '
        Select Case button.Key
            ' Closing the form returns at once and skips the mouse-pointer reset, since the
            ' pointer has not been changed yet on this path.
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                ' Slot 0 is reserved. Every later ReDim Preserve grows the array by one, so
                ' selections occupy indexes 1 to UBound.
                ReDim vtSituacao(0)
                Dim iD1 As Short
                For iD1 = 0 To LstSituacao.ListCount - 1
                    If LstSituacao.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtSituacao(iRet)
                        ' The code is the text before the first "-", passed through Val. For an
                        ' entry "1 - X" the value is 1. An entry without "-" makes InStr return 0,
                        ' so Mid gets a length of -1 and raises an error that is handled by
                        ' Trata_erro.
                        vtSituacao(iRet) = Val(Trim(Mid(LstSituacao.List(iD1), 1, InStr(1, LstSituacao.List(iD1), "-") - 1)))
                        ' When the value 1 is selected, an extra two-space entry is appended as
                        ' well. Selecting only "1 - X" therefore gives UBound 2, with elements 1
                        ' and "  ".
                        If vtSituacao(iRet) = "1" Then
                            iRet = iRet + 1
                            ReDim Preserve vtSituacao(iRet)
                            vtSituacao(iRet) = "  "
                        End If
                    End If
                Next iD1
                '
                iRet = 0
                ReDim vtFilial(iRet)
                For iD1 = 0 To LstFilial.ListCount - 1
                    If LstFilial.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtFilial(iRet)
                        ' Branch codes are the first four characters read with Val, so an entry
                        ' "0012 Matriz" is stored as 12. This list does not need a "-".
                        vtFilial(iRet) = Val(Mid(LstFilial.List(iD1), 1, 4))
                    End If
                Next iD1
                iRet = 0
                ReDim vtLotacao(iRet)
                For iD1 = 0 To LstLotacao.ListCount - 1
                    If LstLotacao.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtLotacao(iRet)
                        ' This list and the ones that follow keep the trimmed text before "-" as a
                        ' string and do not convert it, so leading zeros are preserved.
                        vtLotacao(iRet) = Trim(Mid(LstLotacao.List(iD1), 1, InStr(1, LstLotacao.List(iD1), "-") - 1))
                    End If
                Next iD1
                iRet = 0
                ReDim vtCargo(iRet)
                For iD1 = 0 To LstCargo.ListCount - 1
                    If LstCargo.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtCargo(iRet)
                        vtCargo(iRet) = Trim(Mid(LstCargo.List(iD1), 1, InStr(1, LstCargo.List(iD1), "-") - 1))
                    End If
                Next iD1
                '*** Cursos
                iRet = 0
                ReDim vtCurso(iRet)
                For iD1 = 0 To LstCurso.ListCount - 1
                    If LstCurso.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtCurso(iRet)
                        vtCurso(iRet) = Trim(Mid(LstCurso.List(iD1), 1, InStr(1, LstCurso.List(iD1), "-") - 1))
                    End If
                Next iD1
                '*** Matriculas
                iRet = 0
                ReDim vtTpPes(iRet)
                For iD1 = 0 To LstTpPes.ListCount - 1
                    If LstTpPes.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtTpPes(iRet)
                        vtTpPes(iRet) = Trim(Mid(LstTpPes.List(iD1), 1, InStr(1, LstTpPes.List(iD1), "-") - 1))
                    End If
                Next iD1
                '*** Situação do Curso
                iRet = 0
                ReDim vtSitCurso(iRet)
                For iD1 = 0 To lstSitCurso.ListCount - 1
                    If lstSitCurso.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtSitCurso(iRet)
                        ' Unlike the other lists, this one stores the item's position in the list,
                        ' not its text. Selecting the first and third items stores 0 and 2.
                        vtSitCurso(iRet) = iD1
                    End If
                Next iD1
                'Área
                iRet = 0
                ReDim vtArea(iRet)
                For iD1 = 0 To lstAreas.ListCount - 1
                    If lstAreas.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtArea(iRet)
                        vtArea(iRet) = Trim(Mid(lstAreas.List(iD1), 1, InStr(1, lstAreas.List(iD1), "-") - 1))
                    End If
                Next iD1
                'GrupoCurso
                iRet = 0
                ReDim vtGrupoCurso(iRet)
                For iD1 = 0 To lstGrupoCurso.ListCount - 1
                    If lstGrupoCurso.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtGrupoCurso(iRet)
                        vtGrupoCurso(iRet) = Trim(Mid(lstGrupoCurso.List(iD1), 1, InStr(1, lstGrupoCurso.List(iD1), "-") - 1))
                    End If
                Next iD1
                'Local
                iRet = 0
                ReDim vtLocal(iRet)
                For iD1 = 0 To lstLocais.ListCount - 1
                    If lstLocais.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtLocal(iRet)
                        vtLocal(iRet) = Trim(Mid(lstLocais.List(iD1), 1, InStr(1, lstLocais.List(iD1), "-") - 1))
                    End If
                Next iD1
                'CentroCusto
                iRet = 0
                ReDim vtCentroCusto(iRet)
                For iD1 = 0 To lstCentroCustos.ListCount - 1
                    If lstCentroCustos.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtCentroCusto(iRet)
                        vtCentroCusto(iRet) = Trim(Mid(lstCentroCustos.List(iD1), 1, InStr(1, lstCentroCustos.List(iD1), "-") - 1))
                    End If
                Next iD1
                'Instrutor
                iRet = 0
                ReDim vtInstrutor(iRet)
                For iD1 = 0 To lstInstrutores.ListCount - 1
                    If lstInstrutores.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtInstrutor(iRet)
                        vtInstrutor(iRet) = Trim(Mid(lstInstrutores.List(iD1), 1, InStr(1, lstInstrutores.List(iD1), "-") - 1))
                    End If
                Next iD1
                'Tipo
                iRet = 0
                ReDim vtTipo(iRet)
                For iD1 = 0 To lstTipos.ListCount - 1
                    If lstTipos.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtTipo(iRet)
                        vtTipo(iRet) = Trim(Mid(lstTipos.List(iD1), 1, InStr(1, lstTipos.List(iD1), "-") - 1))
                    End If
                Next iD1
                'FormaTrein
                iRet = 0
                ReDim vtFormaTrein(iRet)
                For iD1 = 0 To lstFormasTreinamentos.ListCount - 1
                    If lstFormasTreinamentos.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtFormaTrein(iRet)
                        vtFormaTrein(iRet) = Trim(Mid(lstFormasTreinamentos.List(iD1), 1, InStr(1, lstFormasTreinamentos.List(iD1), "-") - 1))
                    End If
                Next iD1
                'Fornecedor
                iRet = 0
                ReDim vtFornec(iRet)
                For iD1 = 0 To lstFornecedores.ListCount - 1
                    If lstFornecedores.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtFornec(iRet)
                        vtFornec(iRet) = Trim(Mid(lstFornecedores.List(iD1), 1, InStr(1, lstFornecedores.List(iD1), "-") - 1))
                    End If
                Next iD1
                'Agendas de Eventos
                iRet = 0
                ReDim vtAgEvento(iRet)
                For iD1 = 0 To lstAgEventos.ListCount - 1
                    If lstAgEventos.Selected(iD1) Then
                        iRet = iRet + 1
                        ReDim Preserve vtAgEvento(iRet)
                        ' The code taken is the trimmed text between the first ")" and the first
                        ' "-". For "(A) 345 - X" the ")" is at 3 and the "-" is at 9, so Mid
                        ' starts at 4 with length 9-1-3=5, which gives " 345 " and then "345".
                        vtAgEvento(iRet) = Trim(Mid(lstAgEventos.List(iD1), InStr(1, lstAgEventos.List(iD1), ")") + 1, InStr(1, lstAgEventos.List(iD1), "-") - 1 - InStr(1, lstAgEventos.List(iD1), ")")))
                    End If
                Next iD1
                '
                If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtAdmI)) <> "" Or Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtAdmF)) <> "" Then
                    If VBLibrary.VB6Methods.IsDate6(mskDtAdmI.FormattedText) = False Then
                        iRet = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDtAdmI.SetFocus()
                        Exit Sub
                    ElseIf VBLibrary.VB6Methods.IsDate6(mskDtAdmF.FormattedText) = False Then
                        iRet = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDtAdmF.SetFocus()
                        Exit Sub
                    End If
                End If

                ' Same rule for the course date range: a partly filled range stops printing before
                ' any report setting is changed.
                If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtCursoI)) <> "" Or Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDtCursoF)) <> "" Then
                    If VBLibrary.VB6Methods.IsDate6(mskDtCursoI.FormattedText) = False Then
                        iRet = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDtCursoI.SetFocus()
                        Exit Sub
                    ElseIf VBLibrary.VB6Methods.IsDate6(mskDtCursoF.FormattedText) = False Then
                        iRet = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDtCursoF.SetFocus()
                        Exit Sub
                    End If
                End If

                ' The hourglass is set only after all validation exits, so every path that leaves
                ' from here on passes through Trabalho_Fim, which restores the default pointer.
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                'Setar Impressão
                CR77LibRelats.CR_s77SetRPreviewDim(Me.Report1, Me.Caption)

                ' The subreport target and the list of added subreports are cleared before this
                ' run configures them. The per-subreport loop further down sets SubreportToChange,
                ' and the first branch adds a subreport.
                Me.Report1.SubreportToChange = ""
                Me.Report1.ClearSubRelatorios()

                ' Logs on the main report with the stored connection data. Each non-logo subreport
                ' is logged on separately in the loop below.
                Me.Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                ' This file choice lasts only for the opColNTrein(0) path. The other two paths
                ' assign their own ReportFileName later.
                If Me.opVerif(0).Value Then
                    Me.Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtntre", False, 0)  'Nome de Relatório 76
                Else
                    Me.Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtntcr", False, 0)  'Nome de Relatório 76
                End If
                If Me.opColNTrein(0).Value Then
                    ' Formulas use Crystal record-selection syntax, {TABLE.field} with In [...]
                    ' lists. With course codes "A" and "B" selected, this becomes
                    ' "{TRN_CURSO.crsCodEmpresa} = '...' AND {TRN_CURSO.crsCodCurso} In
                    ' ['A','B']".
                    sWhereL = "{TRN_CURSO.crsCodEmpresa} = '" & CR77Lib.P_EmpCurso & "'"
                    If UBound(vtCurso) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtCurso)
                            If CodCampo = 1 Then
                                sWhereL = sWhereL & " AND {TRN_CURSO.crsCodCurso} In ['" & vtCurso(CodCampo) & "'"
                            Else
                                sWhereL = sWhereL & ",'" & vtCurso(CodCampo) & "'"
                            End If
                        Next CodCampo
                        sWhereL = sWhereL & "]"
                    End If
                    Me.Report1.SelectionFormula = sWhereL

                    ' Each single quote in the company name is doubled so it cannot end the quoted
                    ' literal early: A'B becomes 'A''B'. The second argument of SetFormula differs
                    ' between paths for the same formula name.
                    Me.Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    ' The Admissoes caption is set only when both ends of the range are dates. A
                    ' blank range leaves it unset.
                    If CR77Lib.oLib.CR_fIsDate(Me.mskDtAdmI.FormattedText) And CR77Lib.oLib.CR_fIsDate(Me.mskDtAdmF.FormattedText) Then
                        Me.Report1.SetFormula("Admissoes= 'Admissões: " & Me.mskDtAdmI.FormattedText & " a " & Me.mskDtAdmF.FormattedText & "'", 1)
                    End If

                    ' Subrelatório2 Participantes de acordo com os Critérios Informados
                    '-----------------------------------------------------------------
                    Dim Sub2 As New CRRelMgr80.CRSubRelatorio
                    Dim objs2 As Collection
                    Dim obj2 As CRRelMgr80.CRObjeto
                    Dim Where1 As String = ""
                    ' When chkGeral is unchecked, rows are restricted to the logged-in company.
                    ' When it is checked, no company filter is added.
                    If Me.chkGeral.Value = 0 Then
                        Where1 = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
                    End If
                    ' A nonzero wCodPessoa adds a person filter, joined with " AND " only when a
                    ' company filter already exists.
                    If wCodPessoa <> 0 Then
                        If Where1 <> "" Then Where1 = Where1 & " AND "
                        Where1 = Where1 & " {MATRICULA_EXTERNA.mteCodPessoa}=" & wCodPessoa
                    End If
                    MontaSelForm(sWhereL)
                    ' With no company or person filter, the first five characters of sWhereL are
                    ' dropped, and with Where1 present the two are joined directly. In both cases
                    ' sWhereL is read as starting with a five-character separator such as " AND ".
                    If Where1 = "" Then
                        If sWhereL <> "" Then
                            Sub2.SeletionFormula = Mid(sWhereL, 6)
                        Else
                            Sub2.SeletionFormula = ""
                        End If
                    Else
                        Sub2.SeletionFormula = Where1 & sWhereL
                    End If

                    ' The subreport is identified by file name, and its formulas travel in the
                    ' Collection built below.
                    Sub2.Nome = "rtntre2.rpt"
                    'Parâmetros
                    objs2 = New Collection
                    obj2 = New CRRelMgr80.CRObjeto
                    obj2.Nome = "CriClassif"
                    ' CriClassif is 2 or 3 when OptCrit(2) or OptCrit(3) is set, and 1 otherwise.
                    ' OptCrit(2) is tested first, so it wins if both are set.
                    If Me.OptCrit(2).Value Then
                        obj2.Valor = 2
                    ElseIf Me.OptCrit(3).Value Then
                        obj2.Valor = 3
                    Else
                        obj2.Valor = 1
                    End If
                    objs2.Add(obj2)

                    'Data de Validade do Curso
                    If CR77Lib.oLib.CR_fIsDate(Me.mskDataValidade.FormattedText) Then
                        obj2 = New CRRelMgr80.CRObjeto
                        obj2.Nome = "DtValidade"
                        ' Passes a Crystal date(year,month,day) expression built from the parsed
                        ' validity date rather than the typed text, so the report does not have to
                        ' parse the text format.
                        obj2.Valor = "date(" & Year(CDate(Me.mskDataValidade.FormattedText)) & "," & Month(CDate(Me.mskDataValidade.FormattedText)) & "," & Day(CDate(Me.mskDataValidade.FormattedText)) & ")"
                        objs2.Add(obj2)
                        obj2 = Nothing
                    End If


                    If CR77Lib.oLib.CR_fIsDate(Me.mskDtCursoI.FormattedText) And CR77Lib.oLib.CR_fIsDate(Me.mskDtCursoF.FormattedText) Then
                        obj2 = New CRRelMgr80.CRObjeto
                        obj2.Nome = "DataInicio"
                        ' The course dates are sent as quoted strings when both are valid.
                        ' Otherwise both formulas still get an empty quoted string, so the
                        ' subreport always receives DataInicio and DataFinal.
                        obj2.Valor = "'" & Me.mskDtCursoI.FormattedText & "'"
                        objs2.Add(obj2)
                        obj2 = Nothing
                        obj2 = New CRRelMgr80.CRObjeto
                        obj2.Nome = "DataFinal"
                        obj2.Valor = "'" & Me.mskDtCursoF.FormattedText & "'"
                        objs2.Add(obj2)
                        obj2 = Nothing
                    Else
                        obj2 = New CRRelMgr80.CRObjeto
                        obj2.Nome = "DataInicio"
                        obj2.Valor = "''"
                        objs2.Add(obj2)
                        obj2 = Nothing
                        obj2 = New CRRelMgr80.CRObjeto
                        obj2.Nome = "DataFinal"
                        obj2.Valor = "''"
                        objs2.Add(obj2)
                        obj2 = Nothing
                    End If
                    Sub2.Formulas = objs2
                    ' The subreport is added only after its formula collection is complete.
                    Me.Report1.AddSubRelatorio(Sub2)
                    ' Fim - Subrelatório2 Participantes de acordo com os Critérios Informados
                    '------------------------------------------------------------------------

                    Dim nSubs As Short = Me.Report1.GetNSubreports

                    ' Walks every subreport in the loaded report file. With nSubs 0 the loop does
                    ' not run. The one named "logo" is skipped, and each of the others is
                    ' targeted, logged on and given the same company, person and MontaSelForm
                    ' filter plus CriClassif.
                    For iCont = 0 To nSubs - 1
                        wNomeSub = Me.Report1.GetNthSubreportName(iCont)
                        If wNomeSub <> "logo" Then

                            Me.Report1.SubreportToChange = wNomeSub

                            Me.Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

                            Dim Where As String = ""
                            If Me.chkGeral.Value = 0 Then
                                Where = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
                            End If
                            If wCodPessoa <> 0 Then
                                If Where <> "" Then Where = Where & " AND "
                                Where = Where & " {MATRICULA_EXTERNA.mteCodPessoa}=" & wCodPessoa
                            End If

                            ' MontaSelForm is called again on each pass with the current sWhereL
                            ' before the selection formula of the targeted subreport is composed.
                            MontaSelForm(sWhereL)
                            If Where = "" Then
                                If sWhereL <> "" Then
                                    Me.Report1.SelectionFormula = Mid(sWhereL, 6)
                                Else
                                    Me.Report1.SelectionFormula = ""
                                End If
                            Else
                                Me.Report1.SelectionFormula = Where & sWhereL
                            End If

                            If Me.OptCrit(2).Value Then
                                Me.Report1.SetFormula("CriClassif= 2", 0)
                            ElseIf Me.OptCrit(3).Value Then
                                Me.Report1.SetFormula("CriClassif= 3", 0)
                            Else
                                Me.Report1.SetFormula("CriClassif= 1", 0)
                            End If

                        End If
                    Next iCont

                ElseIf Me.opColNTrein(1).Value Or Me.opColNTrein(2).Value Then    'Por Ordem de Críticas
                    Dim Where As String = ""
                    If Me.chkGeral.Value = 0 Then
                        Where = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
                    End If
                    If wCodPessoa <> 0 Then
                        If Where <> "" Then Where = Where & " AND "
                        Where = Where & " {MATRICULA_EXTERNA.mteCodPessoa}=" & wCodPessoa
                    End If

                    MontaSelForm(sWhereL)
                    If Where = "" Then
                        If sWhereL <> "" Then
                            Me.Report1.SelectionFormula = Mid(sWhereL, 6)
                        Else
                            Me.Report1.SelectionFormula = ""
                        End If
                    Else
                        Me.Report1.SelectionFormula = Where & sWhereL
                    End If

                    If Me.OptCrit(2).Value Then
                        Me.Report1.SetFormula("CriClassif= 2", 0)
                    ElseIf Me.OptCrit(3).Value Then
                        Me.Report1.SetFormula("CriClassif= 3", 0)
                    Else
                        Me.Report1.SetFormula("CriClassif= 1", 0)
                    End If
                    ' NomEmpr, Admissoes and Cursos are set here with different second arguments
                    ' from the first path. Admissoes and Cursos are set only when both ends of
                    ' their range are valid dates.
                    Me.Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
                    If CR77Lib.oLib.CR_fIsDate(Me.mskDtAdmI.FormattedText) And CR77Lib.oLib.CR_fIsDate(Me.mskDtAdmF.FormattedText) Then
                        Me.Report1.SetFormula("Admissoes= 'Admissões: " & Me.mskDtAdmI.FormattedText & " a " & Me.mskDtAdmF.FormattedText & "'", 2)
                    End If
                    If CR77Lib.oLib.CR_fIsDate(Me.mskDtCursoI.FormattedText) And CR77Lib.oLib.CR_fIsDate(Me.mskDtCursoF.FormattedText) Then
                        Me.Report1.SetFormula("Cursos= 'Cursos: " & Me.mskDtCursoI.FormattedText & " a " & Me.mskDtCursoF.FormattedText & "'", 3)
                    End If
                    If Not Me.opColNTrein(0).Value Then
                        ' opCustoIndiv is set to '1' only when chkImpIndiv is checked, and is
                        ' otherwise left unset.
                        If Me.chkImpIndiv.Value = 1 Then
                            Me.Report1.SetFormula("opCustoIndiv = '1'", 4)
                        End If
                    End If
                    If Me.opColNTrein(1).Value Then
                        ' This overrides the file picked from opVerif earlier: opColNTrein(1)
                        ' prints "rttrcr" and opColNTrein(2) prints "rttrcl".
                        Me.Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rttrcr", False, 0)  'Nome de Relatório 76
                    Else
                        Me.Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rttrcl", False, 0)  'Nome de Relatório 76
                    End If
                Else
                    ' Grouped variants start with the same company and person filter and then
                    ' append one In-list per non-empty filter array.
                    Dim Where As String = ""
                    If Me.chkGeral.Value = 0 Then
                        Where = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
                    End If
                    If wCodPessoa <> 0 Then
                        If Where <> "" Then Where = Where & " AND "
                        Where = Where & " {MATRICULA_EXTERNA.mteCodPessoa}=" & wCodPessoa
                    End If
                    ' Select Case True runs the first checked option. Each case resets to zero
                    ' length every filter array except the one matching its grouping, so only that
                    ' list limits the rows. Por Área keeps vtArea and discards the rest.
                    Select Case True
                        Case Me.opColNTrein(3).Value    'Por Área de Conhecimento
                            ReDim vtGrupoCurso(0), vtLocal(0), vtCentroCusto(0)
                            ReDim vtInstrutor(0), vtTipo(0), vtFormaTrein(0)
                            ReDim vtFornec(0), vtAgEvento(0)
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Área de Conhecimento'", 0)
                            Me.Report1.SetFormula("OptQbr = 0", 1)
                        Case Me.opColNTrein(4).Value    'Por Grupo de Cursos
                            ReDim vtArea(0), vtLocal(0), vtCentroCusto(0)
                            ReDim vtInstrutor(0), vtTipo(0), vtFormaTrein(0)
                            ReDim vtFornec(0), vtAgEvento(0)
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Grupo de Cursos'", 0)
                            Me.Report1.SetFormula("OptQbr = 1", 1)
                        Case Me.opColNTrein(5).Value    'Por Local
                            ReDim vtArea(0), vtGrupoCurso(0), vtCentroCusto(0)
                            ReDim vtInstrutor(0), vtTipo(0), vtFormaTrein(0)
                            ReDim vtFornec(0), vtAgEvento(0)
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Local'", 0)
                            Me.Report1.SetFormula("OptQbr = 2", 1)
                        Case Me.opColNTrein(6).Value    'Por Centro de Custo
                            ReDim vtArea(0), vtGrupoCurso(0), vtLocal(0)
                            ReDim vtInstrutor(0), vtTipo(0), vtFormaTrein(0)
                            ReDim vtFornec(0), vtAgEvento(0)
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Centro de Custo'", 0)
                            Me.Report1.SetFormula("OptQbr = 3", 1)
                        Case Me.opColNTrein(7).Value    'Por Instrutor
                            ReDim vtArea(0), vtGrupoCurso(0), vtLocal(0)
                            ReDim vtCentroCusto(0), vtTipo(0), vtFormaTrein(0)
                            ReDim vtFornec(0), vtAgEvento(0)
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Instrutor'", 0)
                            Me.Report1.SetFormula("OptQbr = 4", 1)
                        Case Me.opColNTrein(8).Value    'Por Tipo
                            ReDim vtArea(0), vtGrupoCurso(0), vtLocal(0)
                            ReDim vtCentroCusto(0), vtInstrutor(0), vtFormaTrein(0)
                            ReDim vtFornec(0), vtAgEvento(0)
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Tipo'", 0)
                            Me.Report1.SetFormula("OptQbr = 5", 1)
                        Case Me.opColNTrein(9).Value    'Por Formas de Treinamento
                            ReDim vtArea(0), vtGrupoCurso(0), vtLocal(0)
                            ReDim vtCentroCusto(0), vtInstrutor(0), vtTipo(0)
                            ReDim vtFornec(0), vtAgEvento(0)
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Formas de Treinamento'", 0)
                            Me.Report1.SetFormula("OptQbr = 6", 1)
                        Case Me.opColNTrein(10).Value    'Por Fornecedor
                            ReDim vtArea(0), vtGrupoCurso(0), vtLocal(0)
                            ReDim vtCentroCusto(0), vtInstrutor(0), vtTipo(0)
                            ReDim vtFormaTrein(0), vtAgEvento(0)
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Fornecedor'", 0)
                            Me.Report1.SetFormula("OptQbr = 7", 1)
                        Case Me.opColNTrein(11).Value    'Por Agenda
                            ReDim vtArea(0), vtGrupoCurso(0), vtLocal(0)
                            ReDim vtCentroCusto(0), vtInstrutor(0), vtTipo(0)
                            ReDim vtFormaTrein(0), vtFornec(0)
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Agenda de Treinamentos'", 0)
                            Me.Report1.SetFormula("OptQbr = 8", 1)
                        ' Periodicidade clears no array, so every list selection below applies. If
                        ' no option in this range is checked, no title is set and no array is
                        ' cleared.
                        Case Me.opColNTrein(12).Value    'Por Periodicidade
                            Me.Report1.SetFormula("TitRelat = 'Treinamentos por Periodicidade'", 0)
                            Me.Report1.SetFormula("OptQbr = 9", 1)
                    End Select

                    ' MontaSelForm runs before the array filters are appended, and its sWhereL is
                    ' appended last, at the end of Where.
                    MontaSelForm(sWhereL)
                    'Área
                    If UBound(vtArea) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtArea)
                            If CodCampo = 1 Then
                                Where = Where & " AND {TRN_CURSO.crsArea} In ['" & vtArea(CodCampo) & "'"
                            Else
                                Where = Where & ",'" & vtArea(CodCampo) & "'"
                            End If
                        Next CodCampo
                        Where = Where & "]"
                    End If
                    'GrupoCurso
                    If UBound(vtGrupoCurso) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtGrupoCurso)
                            If CodCampo = 1 Then
                                Where = Where & " AND {TRN_CURSO_GRUPO.CodCursoGrupo} In ['" & vtGrupoCurso(CodCampo) & "'"
                            Else
                                Where = Where & ",'" & vtGrupoCurso(CodCampo) & "'"
                            End If
                        Next CodCampo
                        Where = Where & "]"
                    End If
                    'Local
                    If UBound(vtLocal) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtLocal)
                            If CodCampo = 1 Then
                                Where = Where & " AND {TRN_LOCAL.locCodLocal} In ['" & vtLocal(CodCampo) & "'"
                            Else
                                Where = Where & ",'" & vtLocal(CodCampo) & "'"
                            End If
                        Next CodCampo
                        Where = Where & "]"
                    End If
                    'CentroCusto
                    If UBound(vtCentroCusto) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtCentroCusto)
                            If CodCampo = 1 Then
                                Where = Where & " AND {PESSOA_FUNC.pfuCodCentroCusto} In ['" & vtCentroCusto(CodCampo) & "'"
                            Else
                                Where = Where & ",'" & vtCentroCusto(CodCampo) & "'"
                            End If
                        Next CodCampo
                        Where = Where & "]"
                    End If
                    'Instrutor
                    If UBound(vtInstrutor) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtInstrutor)
                            If CodCampo = 1 Then
                                Where = Where & " AND {TRN_DISC_INSTRUTOR.tidCodInstrutor} In ['" & vtInstrutor(CodCampo) & "'"
                            Else
                                Where = Where & ",'" & vtInstrutor(CodCampo) & "'"
                            End If
                        Next CodCampo
                        Where = Where & "]"
                    End If
                    'Tipo
                    If UBound(vtTipo) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtTipo)
                            If CodCampo = 1 Then
                                ' Tipo values are written without quotes, unlike the other lists,
                                ' so the report compares crsInterno against bare values.
                                Where = Where & " AND {TRN_CURSO.crsInterno} In [" & vtTipo(CodCampo)
                            Else
                                Where = Where & "," & vtTipo(CodCampo)
                            End If
                        Next CodCampo
                        Where = Where & "]"
                    End If
                    'FormaTrein
                    If UBound(vtFormaTrein) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtFormaTrein)
                            If CodCampo = 1 Then
                                Where = Where & " AND {TRN_CURSO.crsFormaTreinamento} In ['" & vtFormaTrein(CodCampo) & "'"
                            Else
                                Where = Where & ",'" & vtFormaTrein(CodCampo) & "'"
                            End If
                        Next CodCampo
                        Where = Where & "]"
                    End If
                    'Fornecedor
                    If UBound(vtFornec) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtFornec)
                            If CodCampo = 1 Then
                                Where = Where & " AND {TRN_CURSO_EXTERNO.creCodPrestador} In ['" & vtFornec(CodCampo) & "'"
                            Else
                                Where = Where & ",'" & vtFornec(CodCampo) & "'"
                            End If
                        Next CodCampo
                        Where = Where & "]"
                    End If
                    'Agendas de Eventos
                    If UBound(vtAgEvento) > 0 Then
                        For CodCampo As Short = 1 To UBound(vtAgEvento)
                            If CodCampo = 1 Then
                                Where = Where & " AND {TRN_EVENTO.eveCodEvento} In ['" & vtAgEvento(CodCampo) & "'"
                            Else
                                Where = Where & ",'" & vtAgEvento(CodCampo) & "'"
                            End If
                        Next CodCampo
                        Where = Where & "]"
                    End If

                    Where = Where & sWhereL
                    ' Removes a leading " AND " left when neither the company nor the person
                    ' filter was added. With chkGeral checked, no person and area "10", the text "
                    ' AND {TRN_CURSO.crsArea} In ['10']" becomes "{TRN_CURSO.crsArea} In ['10']".
                    If Mid(Where, 1, 5) = " AND " Then Where = Mid(Where, 6)
                    Me.Report1.SelectionFormula = Where
                    Me.Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtctre", False, 0)
                End If

                'Executar Impressão
                If Me.Report1.Action(1) = False Then
                    ' Action(1) returning False means printing failed. The report's own error code
                    ' and message are shown, and control then falls through to Trabalho_Fim.
                    iRet = CR77Lib.oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, 16, "Impressão", 0)
                End If
        End Select

' Shared exit for the print path, reached after a normal run, after a print failure, and from the
' error handler.
Trabalho_Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_erro:
        ' Shows the runtime error number and description, then resumes at Trabalho_Fim so the
        ' pointer is always restored after an error.
        iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trabalho_Fim
        Resume

    End Sub

End Class
