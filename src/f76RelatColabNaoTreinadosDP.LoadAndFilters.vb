' Loads the filter lists of a report form for collaborators without training and turns the user's
' choices into a report selection formula. Form_Load positions the form, fills the fixed and
' database-backed filter lists, and starts the enrolment selector and the report manager.
' sCarregaFiltros refills a given list for one hTipoItem, with course-event loading honouring the
' course date fields and the courses picked in LstCurso. MontaSelForm reads the vt* arrays and the
' date masks and concatenates one condition per active filter into RS.
Imports VBLibrary

Partial Friend Class f76RelatColabNaoTreinadosDP
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' RS is an output parameter and is cleared first. Every clause begins with " AND ", so the
    ''' result only works when appended after an existing condition. A filter whose array has an
    ''' upper bound of 0 adds nothing.
    ''' </summary>
    Public Sub MontaSelForm(ByRef RS As String)
        Dim i As Integer
        RS = ""
        ' The arrays are read from index 1, so element 0 is never used. With vtSituacao(1)="A" and
        ' vtSituacao(2)="F" this block yields " AND {MATRICULA_EXTERNA.mteUltSituacao} In
        ' ['A','F']".
        If VB6ArrayMethods.UBound6(vtSituacao, 1) > 0 Then
            For i = 1 To VB6ArrayMethods.UBound6(vtSituacao, 1)
                If i = 1 Then
                    ' The first element opens the list with its field name and the later ones only
                    ' append a comma and value; the closing bracket is added after the loop.
                    RS = RS & " AND {MATRICULA_EXTERNA.mteUltSituacao} " & "In ['" & vtSituacao(i) & "'"
                Else
                    RS = RS & ",'" & vtSituacao(i) & "'"
                End If
            Next
            RS = RS & "]"
        End If

        ' Branch numbers are written without quotes, unlike situations, so vtFilial(1)=1 and
        ' vtFilial(2)=3 give " In [1,3]".
        If VB6ArrayMethods.UBound6(vtFilial, 1) > 0 Then
            For i = 1 To VB6ArrayMethods.UBound6(vtFilial, 1)
                If i = 1 Then
                    RS = RS & " AND {MATRICULA_EXTERNA.mteNroFilial} " & "In [" & vtFilial(i)
                Else
                    RS = RS & "," & vtFilial(i)
                End If
            Next
            RS = RS & "]"
        End If

        If VB6ArrayMethods.UBound6(vtLotacao, 1) > 0 Then
            For i = 1 To VB6ArrayMethods.UBound6(vtLotacao, 1)
                If i = 1 Then
                    RS = RS & " AND {PESSOA_FUNC.pfuCodLotacao} " & "In ['" & vtLotacao(i) & "'"
                Else
                    RS = RS & ",'" & vtLotacao(i) & "'"
                End If
            Next
            RS = RS & "]"
        End If

        If VB6ArrayMethods.UBound6(vtCargo, 1) > 0 Then
            For i = 1 To VB6ArrayMethods.UBound6(vtCargo, 1)
                If i = 1 Then
                    RS = RS & " AND {PESSOA_FIS_FUNC.pffCodCargo} " & "In ['" & vtCargo(i) & "'"
                Else
                    RS = RS & ",'" & vtCargo(i) & "'"
                End If
            Next
            RS = RS & "]"
        End If

        ' The course and course-situation filters, and the course dates further down, are applied
        ' only when option 0 of opColNTrein is not selected.
        If Not opColNTrein(0).Value Then 'Incluir só colaboradores não treinados
            If VB6ArrayMethods.UBound6(vtCurso, 1) > 0 Then
                For i = 1 To VB6ArrayMethods.UBound6(vtCurso, 1)
                    If i = 1 Then
                        RS = RS & " AND {TRN_CURSO.crsCodCurso} " & "In ['" & vtCurso(i) & "'"
                    Else
                        RS = RS & ",'" & vtCurso(i) & "'"
                    End If
                Next
                RS = RS & "]"
            End If
        End If

        If VB6ArrayMethods.UBound6(vtTpPes, 1) > 0 Then
            For i = 1 To VB6ArrayMethods.UBound6(vtTpPes, 1)
                If i = 1 Then
                    RS = RS & " AND {PESSOA_PESS.pesTipoPessoa} " & "In ['" & vtTpPes(i) & "'"
                Else
                    RS = RS & ",'" & vtTpPes(i) & "'"
                End If
            Next
            RS = RS & "]"
        End If

        If Not opColNTrein(0).Value Then 'Incluir só colaboradores não treinados
            If VB6ArrayMethods.UBound6(vtSitCurso, 1) > 0 Then
                For i = 1 To VB6ArrayMethods.UBound6(vtSitCurso, 1)
                    If i = 1 Then
                        ' Course situations are also emitted unquoted, as numeric list values.
                        RS = RS & " AND {CRL_TREINAMENTO.Situacao} " & "In [" & vtSitCurso(i)
                    Else
                        RS = RS & "," & vtSitCurso(i)
                    End If
                Next
                RS = RS & "]"
            End If
        End If
        ' Both admission dates must be valid dates; if only one is filled, no admission filter is
        ' added at all.
        If oLib.CR_fIsDate(mskDtAdmI.FormattedText) And oLib.CR_fIsDate(mskDtAdmF.FormattedText) Then
            ' This clause opens a parenthesis that is closed only at the end of the next
            ' statement, so the two bounds form one grouped condition of the form
            ' Date(year,month,day).
            RS = RS & " AND ({PESSOA_FUNC.pfuDtInicioContrato} >= Date(" _
               & Year(mskDtAdmI.FormattedText) & "," _
               & Month(mskDtAdmI.FormattedText) & "," _
               & Day(mskDtAdmI.FormattedText) & ")"

            RS = RS & " AND {PESSOA_FUNC.pfuDtInicioContrato} <= Date(" _
               & Year(mskDtAdmF.FormattedText) & "," _
               & Month(mskDtAdmF.FormattedText) & "," _
               & Day(mskDtAdmF.FormattedText) & "))"
        End If
        ' The course date range follows the same both-or-nothing rule and is also skipped when
        ' option 0 of opColNTrein is selected.
        If oLib.CR_fIsDate(mskDtCursoI.FormattedText) And oLib.CR_fIsDate(mskDtCursoF.FormattedText) And Not opColNTrein(0).Value Then 'Incluir só colaboradores não treinados
            ' With CustomID "CST0002" the range is tested against the event end date; for any
            ' other value it is tested against the event start date.
            Select Case HSIS.CustomID
                Case "CST0002"
                    RS = RS & " AND ({TRN_EVENTO.eveDataTermino} >= Date(" _
                           & Year(mskDtCursoI.FormattedText) & "," _
                           & Month(mskDtCursoI.FormattedText) & "," _
                           & Day(mskDtCursoI.FormattedText) & ")"

                    RS = RS & " AND {TRN_EVENTO.eveDataTermino} <= Date(" _
                           & Year(mskDtCursoF.FormattedText) & "," _
                           & Month(mskDtCursoF.FormattedText) & "," _
                           & Day(mskDtCursoF.FormattedText) & "))"
                Case Else
                    RS = RS & " AND ({TRN_EVENTO.eveDataInicio} >= Date(" _
                           & Year(mskDtCursoI.FormattedText) & "," _
                           & Month(mskDtCursoI.FormattedText) & "," _
                           & Day(mskDtCursoI.FormattedText) & ")"

                    RS = RS & " AND {TRN_EVENTO.eveDataInicio} <= Date(" _
                           & Year(mskDtCursoF.FormattedText) & "," _
                           & Month(mskDtCursoF.FormattedText) & "," _
                           & Day(mskDtCursoF.FormattedText) & "))"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs once when the form opens and prepares every list and control before the user can
    ''' filter.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)

        Me.Top = 45
        Me.Left = 840

        ' The helper list is placed at the same horizontal position as lstAgEventos so it can
        ' stand in for it while sCarregaFiltros reloads events.
        Me.lstAgEventosAux.Left = Me.lstAgEventos.Left

        lblMsg.Text = ""

        '28989-Novas restricoes de acesso ao programa pela dataunidade e't'
        If oSegMgr.CR_Restricao = 0 Then
            chkGeral.Enabled = True
        Else
            chkGeral.Enabled = False
        End If

        ' This second test sets the final state, so chkGeral ends up enabled only when P_EmpCurso
        ' is "000" and CR_Restricao is 0.
        If P_EmpCurso = "000" And oSegMgr.CR_Restricao = 0 Then
            chkGeral.Enabled = True
        Else
            chkGeral.Enabled = False
        End If

        ' Each loader clears and refills its list from the database.
        Call sCarregaSituacao(LstSituacao)
        Call sCarregaFiliais(LstFilial)
        Call sCarregaLotacoes(LstLotacao)
        Call sCarregaCargos(LstCargo)
        Call sCarregaCursos(LstCurso)
        Call sCarregaTpPess(LstTpPes)

        ' Course situations are a fixed list of six entries, not loaded from the database.
        lstSitCurso.Clear()
        lstLocais.Clear()
        lstSitCurso.AddItem("Em Andamento")
        lstSitCurso.AddItem("Concluído")
        lstSitCurso.AddItem("Abandonado")
        lstSitCurso.AddItem("Incompleto")
        lstSitCurso.AddItem("Inscrito")
        lstSitCurso.AddItem("Não Participou")

        CRTBAR1.CR_SetBarra("0000001")

        SSTab1.TabEnabled(7) = False 'Aba AGENTES

        ' The selector options must be set before CR_fStartMATRIC is called. If that call returns
        ' False, the form is unloaded.
        With MATRIC
            .Candidato = 0
            .Cadastro = CRSelMat80.crEnumTipoCadastro.cTodosCadastros
            .Pessoa = CRSelMat80.crEnumTipoPessoa.cTodosTiposPessoa
            .Situacao = CRSelMat80.crEnumUltimaSituacao.cAtivosAfastados
            .PermiteSelecao = True
        End With
        If Not CR_fStartMATRIC(CRMATR1) Then
            Call VB6Methods.Unload6(Me)
        End If

        Me.SSTab1.Tab = 0
        Me.SSTabFiltros.Tab = 0

        Dim i As Short
        ' Only the first filter tab starts enabled; all later tabs are disabled here.
        For i = 1 To Me.SSTabFiltros.Tabs - 1
            SSTabFiltros.TabEnabled(i) = False
        Next i

        ' A new report manager is created on each load, and its preview is set up with the form
        ' caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' The course date frame starts disabled.
        Me.frDataCurso.Enabled = False

    End Sub

    ''' <summary>
    ''' Refills pLista for the category in pItem. Database-backed items appear as
    ''' "code-description". Company filters double any single quote in the company code before it is
    ''' placed in the SQL.
    ''' </summary>
    Private Sub sCarregaFiltros(ByVal pItem As hTipoItem, ByVal pLista As VBLibrary.VB6ListBox)
        Dim iContJ As Short
        Dim sSQL As String
        Dim bSelecionados As Boolean
        Dim i As Short
        Dim rs As ADODB.Recordset

        On Error GoTo Trata_Erro

        sSQL = ""

        ' Lets pending UI events run before a possibly slow query.
        VB6Methods.DoEvents6()

        Select Case pItem
            Case hTipoItem.h1AreasConhec
                sSQL = "SELECT * FROM AREA"
                sSQL = sSQL & " ORDER BY cadCodDetAssunto, cadDenominacao ASC"
                rs = HSIS.BDConexao.Execute(sSQL)
                pLista.Clear()
                Do While Not rs.EOF
                    pLista.AddItem(rs.Fields("cadCodDetAssunto").Value & "-" & rs.Fields("cadDenominacao").Value)
                    rs.MoveNext()
                Loop
            Case hTipoItem.h2GruposCurso
                sSQL = "SELECT * FROM TRN_CURSO_GRUPO"
                sSQL = sSQL & " WHERE CodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                sSQL = sSQL & " ORDER BY CodCursoGrupo ASC, Denominacao ASC"
                rs = HSIS.BDConexao.Execute(sSQL)
                pLista.Clear()
                Do While Not rs.EOF
                    pLista.AddItem(rs.Fields("CodCursoGrupo").Value & "-" & rs.Fields("Denominacao").Value)
                    rs.MoveNext()
                Loop
            Case hTipoItem.h3Locais
                sSQL = "SELECT * FROM TRN_LOCAL"
                sSQL = sSQL & " ORDER BY locCodLocal ASC"
                rs = HSIS.BDConexao.Execute(sSQL)
                pLista.Clear()
                Do While Not rs.EOF
                    pLista.AddItem(rs.Fields("locCodLocal").Value & "-" & rs.Fields("LOCDENOMINACAO").Value)
                    rs.MoveNext()
                Loop
            Case hTipoItem.h4CentrosCusto
                sSQL = "SELECT * FROM CENTRO_CUSTO"
                sSQL = sSQL & " WHERE ccuCodEmpresa='" & Replace(P_EmpCCusto, "'", "''") & "'"
                sSQL = sSQL & " ORDER BY ccuCodCentroCusto ASC"
                rs = HSIS.BDConexao.Execute(sSQL)
                pLista.Clear()
                Do While Not rs.EOF
                    pLista.AddItem(rs.Fields("ccuCodCentroCusto").Value & "-" & rs.Fields("ccuDenominacao").Value)
                    rs.MoveNext()
                Loop
            Case hTipoItem.h5Instrutores
                sSQL = "SELECT * FROM TRN_INSTRUTOR"
                sSQL = sSQL & " WHERE itrCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                sSQL = sSQL & " ORDER BY itrCodInstrutor ASC"
                rs = HSIS.BDConexao.Execute(sSQL)
                pLista.Clear()
                Do While Not rs.EOF
                    pLista.AddItem(rs.Fields("itrCodInstrutor").Value & "-" & rs.Fields("itrNome").Value)
                    rs.MoveNext()
                Loop
            ' The Tipo category is a fixed two-item list, so no recordset is opened and the
            ' cleanup has nothing to close.
            Case hTipoItem.h6Tipo
                pLista.Clear()
                pLista.AddItem("0 - Interno")
                pLista.AddItem("1 - Externo")
            Case hTipoItem.h7FormasTreinamento
                sSQL = "SELECT * FROM FORMATRN"
                sSQL = sSQL & " ORDER BY cadCodDetAssunto ASC"
                rs = HSIS.BDConexao.Execute(sSQL)
                pLista.Clear()
                Do While Not rs.EOF
                    pLista.AddItem(rs.Fields("cadCodDetAssunto").Value & "-" & rs.Fields("cadDenominacao").Value)
                    rs.MoveNext()
                Loop
            Case hTipoItem.h8Fornecedores
                sSQL = "SELECT * FROM TRN_FORNECEDOR"
                sSQL = sSQL & " WHERE frnCodEmpresa='" & Replace(P_EmpPrest, "'", "''") & "'"
                sSQL = sSQL & " ORDER BY frnCodPrestador ASC"
                rs = HSIS.BDConexao.Execute(sSQL)
                pLista.Clear()
                Do While Not rs.EOF
                    pLista.AddItem(rs.Fields("frnCodPrestador").Value & "-" & rs.Fields("frnRazaoSocial").Value)
                    rs.MoveNext()
                Loop
            Case hTipoItem.h9AgTreinamentos
                ' Events are always limited to the course company. They are narrowed further by
                ' start date only when both course date fields hold valid dates, and by the
                ' courses selected in LstCurso.
                sSQL = "SELECT DISTINCT eveCodCurso, eveCodEvento, eveTituloEvento FROM TRN_EVENTO"
                sSQL = sSQL & " WHERE eveCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "'"
                If VB6Methods.IsDate6(Me.mskDtCursoI.FormattedText) And VB6Methods.IsDate6(Me.mskDtCursoF.FormattedText) Then
                    sSQL = sSQL & " AND (eveDataInicio >= " & oLib.CR_fFormatData(Me.mskDtCursoI.FormattedText, HSIS.BDClasse)
                    sSQL = sSQL & " AND eveDataInicio <= " & oLib.CR_fFormatData(Me.mskDtCursoF.FormattedText, HSIS.BDClasse) & ")"
                End If

                ' bSelecionados tracks whether the IN list has been opened, so only the first
                ' selected course writes " AND eveCodCurso IN (".
                bSelecionados = False
                With LstCurso
                    If .SelCount > 0 Then
                        For iContJ = 0 To .ListCount - 1
                            If .Selected(iContJ) Then
                                If bSelecionados = False Then
                                    sSQL = sSQL & " AND eveCodCurso IN ("
                                    ' The course code is the trimmed text before the first "-" in
                                    ' the list item, so "A1-Safety" contributes 'A1'. Each code is
                                    ' followed by a comma.
                                    sSQL = sSQL & "'" & Replace(Trim(CStr(VB6VariantMethods.Left6(.List(iContJ), InStr(.List(iContJ), "-") - 1))), "'", "''") & "',"
                                Else
                                    sSQL = sSQL & "'" & Replace(Trim(CStr(VB6VariantMethods.Left6(.List(iContJ), InStr(.List(iContJ), "-") - 1))), "'", "''") & "',"
                                End If
                                bSelecionados = True
                            End If
                        Next
                    End If
                End With
                ' Drops the trailing comma and closes the list: selecting "A1-x" and "B2-y" gives
                ' " AND eveCodCurso IN ('A1','B2') ".
                If bSelecionados Then
                    sSQL = CStr(VB6VariantMethods.Left6(sSQL, VB6Methods.Len6(sSQL) - 1))
                    sSQL = sSQL & ") "
                End If
                ' Event items are shown as "(course)event-title".
                sSQL = sSQL & " ORDER BY eveCodEvento ASC"

                rs = HSIS.BDConexao.Execute(sSQL)
                pLista.Clear()

                VB6Methods.DoEvents6()

                ' The real list is hidden and the helper list shown during the load. DoEvents runs
                ' on every row so the progress count in lblMsg stays visible.
                pLista.Visible = False
                Me.lstAgEventosAux.Visible = True

                Do While Not rs.EOF
                    VB6Methods.DoEvents6()
                    lblMsg.Text = "Aguarde, carregando... " & pLista.ListCount
                    ' Rows are added while the count is at most 32000, so the list can hold up to
                    ' 32001 items. The next row writes the limit message and stops reading.
                    If pLista.ListCount <= 32000 Then
                        pLista.AddItem("(" & rs.Fields("eveCodCurso").Value & ")" & rs.Fields("eveCodEvento").Value & "-" & rs.Fields("eveTituloEvento").Value)
                    Else
                        lblMsg.Text = "O limite de itens da lista foi atingido! Utilize filtros de data de curso para melhor exibição."
                        Exit Do
                    End If
                    rs.MoveNext()
                Loop

                Me.lstAgEventosAux.Visible = False
                pLista.Visible = True

                ' The progress text is cleared only when the list stayed under 32000 items, so the
                ' limit message remains after a capped load.
                If pLista.ListCount < 32000 Then
                    lblMsg.Caption = ""
                End If
        End Select
' Shared exit for normal and error paths: closes the recordset only if one was opened, then
' releases it.
Finaliza:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        sSQL = ""
        Exit Sub
Trata_Erro:
        i = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Tipos de Pessoa")
        ' A handler result of 5 resumes at the statement after the failing one, unless no
        ' recordset was opened. Any other result jumps to the cleanup.
        If i = 5 AndAlso Not rs Is Nothing Then
            Resume Next
        End If
        Resume Finaliza
    End Sub

    ''' <summary>
    ''' Fills the person-type list with "code-denomination" entries from TIPO_PESSOA.
    ''' </summary>
    Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6CheckedListBox)
        Dim sSQL As String
        Dim i As Short
        Dim rs As ADODB.Recordset

        On Error GoTo Trata_Erro

        sSQL = ""
        sSQL = "SELECT * FROM TIPO_PESSOA"
        ' Only person types flagged with tppPesFisCadastro = 1 are listed.
        sSQL = sSQL & " WHERE tppPesFisCadastro=1"
        sSQL = sSQL & " ORDER BY tppCodTipoPessoa ASC"
        rs = HSIS.BDConexao.Execute(sSQL)
        pLstTpPess.Clear()
        Do While Not rs.EOF
            pLstTpPess.AddItem(rs.Fields("tppCodTipoPessoa").Value & "-" & rs.Fields("tppDenominacao").Value)
            rs.MoveNext()
        Loop

' Same cleanup as in sCarregaFiltros: the recordset is closed only when the query returned one.
Finaliza:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        sSQL = ""
        Exit Sub
Trata_Erro:
        ' The value returned by CR_TrataErros chooses between resuming at the next statement and
        ' going to cleanup, under the same rule used in sCarregaFiltros.
        i = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Tipos de Pessoa")
        If i = 5 AndAlso Not rs Is Nothing Then
            Resume Next
        End If
        Resume Finaliza
    End Sub

    ''' <summary>
    ''' Fills the branch list for the current company.
    ''' </summary>
    Private Sub sCarregaFiliais(ByRef pLstFilial As VBLibrary.VB6CheckedListBox)
        Dim sSQL As String
        Dim i As Short
        Dim rs As ADODB.Recordset

        On Error GoTo Trata_Erro

        sSQL = ""
        sSQL = "SELECT filNroFilial, filNomeFilial FROM FILIAL"
        ' The company code has any single quote doubled before it is placed in the SQL.
        sSQL = sSQL & " WHERE filCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        ' Branches are listed only when filHabilitado is 0 or null.
        sSQL = sSQL & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
        sSQL = sSQL & " ORDER BY filNroFilial ASC"

        rs = HSIS.BDConexao.Execute(sSQL)
        pLstFilial.Clear()
        While Not rs.EOF
            ' The branch number passes through CR_fAjustaDireita with width 4 before the dash.
            pLstFilial.AddItem(oLib.CR_fAjustaDireita(CStr(rs.Fields("FilNroFilial").Value), 4, "") & "-" & rs.Fields("filNomeFilial").Value)
            rs.MoveNext()
        End While
Finaliza:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        sSQL = ""
        Exit Sub
Trata_Erro:
        ' The error source passed to the handler is "Carrega Filiais", so reported failures name
        ' this loader.
        i = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Filiais")
        If i = 5 AndAlso Not rs Is Nothing Then
            Resume Next
        End If
        Resume Finaliza
    End Sub
End Class
