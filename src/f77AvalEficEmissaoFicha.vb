' Collects filters for the training effectiveness evaluation form report and runs the report.
' Form_Load fills the company list first and then the branch, lotação, position, course and
' person-type lists, because each of those loaders reads the ticked companies. It also starts the
' individual-person picker CRMATR1 and pre-fills the form code when only one enabled form header
' exists. Clicking lstEmpresa flags the dependent lists as stale, and SSTab1_Click reloads them
' when the user leaves the company tab. The IMPRIME toolbar key calls sImprime, which copies the
' ticks into the module arrays, checks the inputs and builds the selection formula from them, then
' runs Report1. The list loaders share the dsetaux recordset and the EmpSel and Sql fields.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary
Partial Friend Class f77AvalEficEmissaoFicha
	Inherits VB6.VB6Form
	
	
	''' <summary>
	''' Shared by every list loader: each one opens it from its query, walks it to EOF, then closes
	''' it and sets it to Nothing in its cleanup block. Starting one loader while another is still
	''' walking it would close the recordset under the first.
	''' </summary>
	Private dsetaux As ADODB.Recordset
	
	Dim CodPessoa As Integer
	
	Dim P_CodAgrupMatr As String = ""
	Dim P_TipoPessoa As String = ""
	Dim P_PesFisJur As Short
	Dim P_PesFisCadastro As Short
	
	Dim sLotac As String = ""
	''' <summary>
	''' Quoted, comma-separated company codes that a loader puts inside its IN clause. It is rebuilt
	''' on each load; ticks on "001 - X" and "002 - Y" give '001','002'.
	''' </summary>
	Dim EmpSel As String = ""
	
	''' <summary>
	''' Form_Load replaces this instance with a new one before setting the preview size. sImprime
	''' logs it on, fills the formulas and runs it.
	''' </summary>
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' Used by sImprime while it builds each OR group of (company, code) pairs. False means the
	''' next matching row must open the group with " AND (", and true means it adds " OR ". The flag
	''' is reset each time a group closes. The list loaders declare a local with the same name, so
	''' they never change this field.
	''' </summary>
	Dim bRestr As Boolean
    ''' <summary>
    ''' Selection arrays filled from index 1, where the upper bound equals the tick count. Index 0
    ''' never holds a selection. Readers use only indices 1 to n.
    ''' </summary>
    Dim vTpPess() As Object
    Dim vEmpresa() As String
    Dim vFilial() As Short
    Dim vCargo() As String
    Dim vCurso() As String
    Dim vLotacao() As String
    Dim vtCodPessoa() As Integer
    ''' <summary>
    ''' Set to 1 by any click on lstEmpresa. SSTab1_Click clears it when it reloads the dependent
    ''' lists.
    ''' </summary>
    Dim iSelEmpresa As Short
    Dim Sql As String = ""
    ''' <summary>
    ''' Form-header reader. Form_Load passes it the connection and database class, then walks every
    ''' header with MontaSet and LeProximo while Retorno is 0.
    ''' </summary>
    Dim oFARHdr As New o77AvalEficFichaHeader

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' SSTab1_Click has no Handles clause, so this line is the only thing that wires it.
        ' Without it the dependent lists would never reload when the tab changes.
        AddHandler SSTab1.Click, AddressOf SSTab1_Click
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VB6.VB6ControlArray(Of VB6.VB6CommandButton)(New VB6.VB6CommandButton() {cmdPlst_001})
        ChkHabilitado = New VB6.VB6ControlArray(Of VB6.VB6CheckBox)(New VB6.VB6CheckBox() {ChkHabilitado_001, ChkHabilitado_000})
        Label15 = New VB6.VB6ControlArray(Of VB6.VB6Label)(New VB6.VB6Label() {Label15_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Rebuilds vtCodPessoa from the ticked collaborator rows. Index 0 stays empty, and each ticked
    ''' row's ItemData goes into the next slot. ItemData holds the person code stored by
    ''' CRMATR1_Resposta.
    ''' </summary>
    Private Function fSelColab() As Object
        Dim i As Short
        Dim xInd As Short = 0
        ReDim vtCodPessoa(xInd)
        For i = 0 To LstColab.ListCount - 1
            If LstColab.Selected(i) Then
                xInd = xInd + 1
                ReDim Preserve vtCodPessoa(xInd)
                vtCodPessoa(xInd) = LstColab.ItemData(i)
            End If
        Next
    End Function

    ''' <summary>
    ''' Copies the ticked course rows into vCurso from index 1, using the trimmed text before the
    ''' first hyphen. With nothing ticked, the array is cut down to index 0 only.
    ''' </summary>
    Private Function fSelCurso() As Object
        Dim i As Short
        Dim xInd As Short = 0
        ReDim Preserve vCurso(xInd)
        If lstCurso.SelCount > 0 Then
            For i = 0 To lstCurso.ListCount - 1
                If lstCurso.Selected(i) Then
                    xInd = xInd + 1
                    ReDim Preserve vCurso(xInd)
                    ' A row such as "TR01     - Safety" gives "TR01".
                    vCurso(xInd) = VB.Trim(VB.Mid(lstCurso.List(i), 1, VB.InStr(lstCurso.List(i), "-") - 1))
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Fills lstCurso with the enabled courses, where crsHabilitado is 0 or null. When P_EmpCurso
    ''' is not "000", the scope is the ticked companies and each row starts with its company code.
    ''' Otherwise the only company queried is '000' and rows carry no company prefix. sImprime
    ''' relies on that prefix to decide how to parse a row.
    ''' </summary>
    Private Sub sListaCurso()
        On Error GoTo L1
        Dim xFuncao As String
        Dim xLinha As Integer
        Dim intResp As Short
        Dim bRestr As Boolean
        Dim iRetorno As Short
        Dim i As Short
        Dim iInd As Short
        If CR77Lib.P_EmpCurso <> "000" Then
            EmpSel = ""
            Me.lblCursos.Caption = "Empresa - Código - Descrição"
            For i = 0 To Me.lstEmpresa.ListCount - 1
                If Me.lstEmpresa.Selected(i) Then
                    ' Setting ListIndex makes lstEmpresa.Text return this row, because the next
                    ' line parses Text rather than List(i). A side effect is that the current row
                    ' of the list moves.
                    Me.lstEmpresa.ListIndex = i
                    ' Takes the trimmed code before the first hyphen, doubles any single quote and
                    ' wraps the code in quotes with a trailing comma. "001 - Matriz" adds '001',.
                    EmpSel = EmpSel & "'" & VB.Replace(VB.Trim(VB.Left(lstEmpresa.Text, VB.InStr(1, lstEmpresa.Text, "-") - 1)), "'", "''") & "',"
                End If
            Next
            ' With no company in scope the method shows message 816, returns to the company tab
            ' and exits before the clear, so the previous rows stay in the list.
            If EmpSel = "" Then
                iRetorno = CR77Lib.oErr.CR_Msg(816, 16, "Crítica")
                Me.SSTab1.Tab = 0
                Exit Sub
            Else
                ' Drops the trailing comma: '001','002', becomes '001','002'.
                EmpSel = VB.Left(EmpSel, Len(EmpSel) - 1)
            End If
        Else
            Me.lblCursos.Caption = "Código - Descrição"
            EmpSel = "'" & CR77Lib.P_EmpCurso & "'"
        End If
        lstCurso.Clear()
        Sql = "Select crsCodEmpresa, crsCodCurso, crsTituloCurso From TRN_CURSO"
        Sql = Sql & " Where crsCodEmpresa in (" & EmpSel & ") "
        Sql = Sql & " AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
        Sql = Sql & " Order by crsCodEmpresa, crsCodCurso ASC"
        dsetaux = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
        Do While Not dsetaux.EOF
            If CR77Lib.P_EmpCurso <> "000" Then
                ' The course code is trimmed and then padded or cut to 8 characters so the titles
                ' line up, for example "001 - TR01     - Safety". sImprime later parses this
                ' layout by its hyphens.
                lstCurso.AddItem(dsetaux.Fields("crsCodEmpresa").Value & " - " & VB.Left(VB.Trim(dsetaux.Fields("crsCodCurso").Value) & Space(8), 8) & " - " & dsetaux.Fields("crsTituloCurso").Value, -1)
            Else
                lstCurso.AddItem(VB.Left(VB.Trim(dsetaux.Fields("crsCodCurso").Value) & Space(8), 8) & " - " & dsetaux.Fields("crsTituloCurso").Value, -1)
            End If
            dsetaux.MoveNext()
        Loop
' Cleanup block, reached after the loop and from the error handler. It closes the shared recordset
' so that it is not left open for the next loader.
TrataErro:
        If Not dsetaux Is Nothing Then
            dsetaux.Close()
        End If
        dsetaux = Nothing
        Exit Sub
L1:
        ' CR_TrataErros decides what happens next. A return of 5 resumes at the statement after
        ' the one that failed; any other value jumps to the cleanup block.
        iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Cursos")
        If iRetorno = 5 Then
            Resume Next
        End If
        Resume TrataErro
    End Sub
	
	Private Sub sObsoleto()
	End Sub

    ''' <summary>
    ''' Sends the company code from the combo to CRMATR1.CR_iCodEmpresa. When the text has no hyphen
    ''' nothing is sent.
    ''' </summary>
    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
        Dim cTexto As String
        Dim xEmpresa As String
        Dim iPosic As Short
        cTexto = cbEmpresa.Text
        iPosic = InStr(cTexto, "-")
        xEmpresa = ""
        If iPosic = 0 Then
            xEmpresa = ""
        Else
            ' iPosic - 2 drops both the hyphen and the space before it, so "001 - Matriz" gives
            ' "001".
            xEmpresa = VB.Left(cTexto, iPosic - 2)
            CRMATR1.CR_iCodEmpresa = xEmpresa
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Clears every tick on the list of the active tab. Tabs 0 to 6 map to company, branch,
    ''' lotação, position, course, person type and collaborator. Each list is hidden during its loop
    ''' and shown again afterwards.
    ''' </summary>
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        Dim Flg As Short
        Select Case Me.SSTab1.Tab
            Case 0
                lstEmpresa.Visible = False
                For Flg = 0 To lstEmpresa.ListCount - 1
                    lstEmpresa.Selected(Flg) = False
                Next
                lstEmpresa.Visible = True
            Case 1
                lstFilial.Visible = False
                For Flg = 0 To lstFilial.ListCount - 1
                    lstFilial.Selected(Flg) = False
                Next
                lstFilial.Visible = True
            Case 2
                Me.lstLotac.Visible = False
                For Flg = 0 To lstLotac.ListCount - 1
                    lstLotac.Selected(Flg) = False
                Next
                Me.lstLotac.Visible = True
            Case 3
                Me.lstCargo.Visible = False
                For Flg = 0 To lstCargo.ListCount - 1
                    lstCargo.Selected(Flg) = False
                Next
                Me.lstCargo.Visible = True
            Case 4
                Me.lstCurso.Visible = False
                For Flg = 0 To lstCurso.ListCount - 1
                    lstCurso.Selected(Flg) = False
                Next
                Me.lstCurso.Visible = True
            Case 5
                Me.lstTpPess.Visible = False
                For Flg = 0 To lstTpPess.ListCount - 1
                    lstTpPess.Selected(Flg) = False
                Next
                Me.lstTpPess.Visible = True
            Case 6
                Me.LstColab.Visible = False
                For Flg = 0 To LstColab.ListCount - 1
                    LstColab.Selected(Flg) = False
                Next
                Me.LstColab.Visible = True
                ' Moves the cursor back to the first collaborator. The guard skips this when the
                ' list is empty, because index 0 would be out of range.
                If LstColab.ListCount > 0 Then LstColab.ListIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Runs the report. It copies each list's ticks into the selection arrays, then requires at
    ''' least one company, two valid dates with the end not before the start, and a form code. Each
    ''' failed check shows a message, moves the focus and exits before the report is touched. It
    ''' then appends one clause per filter to a selection formula, sets three text formulas and runs
    ''' the report.
    ''' </summary>
    Private Sub sImprime()
        On Error GoTo L1
        Dim xFuncao As String
        Dim iRetorno As Short
        Dim xDataFimAp As Object = Nothing
        Dim xDataInicio As Object = Nothing
        Dim s As String
        Dim sFilSel As String = ""
        Dim iQtdeEmpresas As Short = 0
        Dim iQtdeFiliais As Short = 0
        Dim iQtdeLotac As Short = 0
        Dim iQtdeCargo As Short = 0
        Dim iQtdeCurso As Short = 0
        Dim iQtdeTpPess As Short = 0
        Dim iQtdeColab As Short = 0
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim xString As String = ""
        Dim xPosic As Short
        'Aqui verificando quais empresas foram selecionadas e adicionando ao vetor
        For i = 0 To lstEmpresa.ListCount - 1
            If lstEmpresa.Selected(i) Then
                xString = lstEmpresa.List(i)
                xPosic = InStr(xString, "-")
                ' The company code is the text before the first hyphen. The counter also serves as
                ' the array's upper bound, so vEmpresa(1..n) holds exactly the ticked companies.
                xString = VB.Left(xString, xPosic - 1)
                iQtdeEmpresas = iQtdeEmpresas + 1
                ReDim Preserve vEmpresa(iQtdeEmpresas)
                vEmpresa(iQtdeEmpresas) = VB.Trim(xString)
            End If
        Next i

        ' Every later clause begins with AND, so the formula needs the company clause in front of
        ' them. This check guarantees that clause exists.
        If iQtdeEmpresas = 0 Then
            VB6.VB6Methods.MsgBox6("Nenhuma empresa selecionada!", MsgBoxStyle.Critical, "Crítica")
            Me.SSTab1.Tab = 0
            Exit Sub
        End If
        'Aqui verificando quais Filiais foram selecionadas e adicionando ao vetor
        iQtdeFiliais = 0
        For i = 0 To Me.lstFilial.ListCount - 1
            If lstFilial.Selected(i) Then
                xString = lstFilial.List(i)
                ' InStr finds the first "- "; adding 2 points just past it, and Mid takes 4
                ' characters there. "001 - 0012 - Centro" gives "0012", which is stored as 12
                ' because vFilial holds Short values.
                xPosic = InStr(xString, "- ") + 2
                xString = Mid(xString, xPosic, 4)
                iQtdeFiliais = iQtdeFiliais + 1
                ReDim Preserve vFilial(iQtdeFiliais)
                vFilial(iQtdeFiliais) = xString
            End If
        Next
        'seleção da lotação
        iQtdeLotac = 0
        For i = 0 To lstLotac.ListCount - 1
            If lstLotac.Selected(i) Then
                xString = lstLotac.List(i)
                xPosic = InStr(xString, "-")
                ' When lotação rows carry a company prefix, this text is the company code. That
                ' case is handled later by parsing the row again, not by reading vLotacao.
                xString = VB.Left(xString, xPosic - 1)
                iQtdeLotac = iQtdeLotac + 1
                ReDim Preserve vLotacao(iQtdeLotac)
                vLotacao(iQtdeLotac) = xString
            End If
        Next
        'seleção do Cargo
        iQtdeCargo = 0
        For i = 0 To lstCargo.ListCount - 1
            If lstCargo.Selected(i) Then
                xString = lstCargo.List(i)
                xPosic = InStr(xString, "-")
                xString = VB.Left(xString, xPosic - 1)
                iQtdeCargo = iQtdeCargo + 1
                ReDim Preserve vCargo(iQtdeCargo)
                vCargo(iQtdeCargo) = xString
            End If
        Next
        'seleção do Curso
        iQtdeCurso = 0
        For i = 0 To lstCurso.ListCount - 1
            If lstCurso.Selected(i) Then
                xString = lstCurso.List(i)
                xPosic = InStr(xString, "-")
                xString = VB.Left(xString, xPosic - 1)
                iQtdeCurso = iQtdeCurso + 1
                ReDim Preserve vCurso(iQtdeCurso)
                vCurso(iQtdeCurso) = xString
            End If
        Next
        iQtdeTpPess = 0
        For i = 0 To lstTpPess.ListCount - 1
            If lstTpPess.Selected(i) Then
                xString = lstTpPess.List(i)
                xPosic = InStr(xString, "-")
                xString = VB.Left(xString, xPosic - 1)
                iQtdeTpPess = iQtdeTpPess + 1
                ReDim Preserve vTpPess(iQtdeTpPess)
                vTpPess(iQtdeTpPess) = xString
            End If
        Next

        'Quantidade de Pessoas selecionadas
        iQtdeColab = 0
        For i = 0 To LstColab.ListCount - 1
            If LstColab.Selected(i) Then
                iQtdeColab = iQtdeColab + 1
                ReDim Preserve vtCodPessoa(iQtdeColab)
                ' ItemData holds the person code that CRMATR1_Resposta stored for the row.
                vtCodPessoa(iQtdeColab) = LstColab.ItemData(i)
            End If
        Next

        If Not VB6.VB6Methods.IsDate6(Me.txeDataInicio.FormattedText) Then
            iRetorno = CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            Me.txeDataInicio.SetFocus()
            Exit Sub
        End If

        If Not VB6.VB6Methods.IsDate6(Me.txeDataFinal.FormattedText) Then
            iRetorno = CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            Me.txeDataFinal.SetFocus()
            Exit Sub
        End If
        ' A negative day difference means the end date comes before the start date; an end three
        ' days before the start gives -3.
        If VB6.VB6VariantMethods.DateDiff6("d", Me.txeDataInicio.FormattedText, Me.txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
            iRetorno = CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
            Me.txeDataInicio.SetFocus()
            Exit Sub
        End If

        xDataInicio = Me.txeDataInicio.FormattedText
        xDataFimAp = Me.txeDataFinal.FormattedText
        'aqui começa

        If VB.Trim(Me.txCodFicha.Text) = "" Then
            iRetorno = CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            Me.cmdPlst(1).SetFocus()
            Exit Sub
        End If

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        ' Logs on with the data source, user and password from the registered connection before
        ' any other report setting.
        Report1.LogOnServer((CR77Lib.CR_oRegConexao.FonteDados), (CR77Lib.CR_oRegConexao.UserID), (CR77Lib.CR_oRegConexao.UserPWD))
        Report1.WindowTitle = "Emissão da Ficha de Avaliação de Eficácia do Treinamento."
        'Selecao para o Empresa
        s = ""
        ' Produces, for example, {MATRICULA_EXTERNA.mteCodEmpresa} in ['001', '002'].
        For i = 1 To iQtdeEmpresas
            If i = 1 Then
                s = s & " {MATRICULA_EXTERNA.mteCodEmpresa} " & "in ['" & Trim(vEmpresa(i)) & "'"
            Else
                s = s & ", " & "'" & Trim(vEmpresa(i)) & "'"
            End If
        Next i
        If iQtdeEmpresas > 0 Then
            s = s & "]"
        End If
        'Selecao para as Filiais
        bRestr = False
        For i = 0 To lstFilial.ListCount - 1
            ' And binds tighter than Or. A row is used when it is ticked, or when no branch is
            ' ticked and CR_TipoRestricao is at least 2; in that case every listed branch enters
            ' the group.
            If lstFilial.Selected(i) Or CR77Lib.oModObj.CR_TipoRestricao >= 2 And lstFilial.SelCount = 0 Then
                If Not bRestr Then
                    bRestr = True
                    s = s & " AND ("
                Else
                    s = s & " OR "
                End If
                s = s & "({MATRICULA_EXTERNA.mteCodEmpresa}" & " = '" & Trim(VB.Mid(lstFilial.List(i), 1, VB.InStr(lstFilial.List(i), "-") - 1)) & "'"
                ' For "001 - 0012 - Centro", the hyphens are at positions 5 and 12, so Mid starts
                ' at 6 and takes 6 characters, " 0012 ". Val turns that into 12. The pair becomes
                ' ({...mteCodEmpresa} = '001' AND {...mteNroFilial} = 12).
                s = s & " AND {MATRICULA_EXTERNA.mteNroFilial}" & " = " & VB.Val(VB.Mid(lstFilial.List(i), VB.InStr(lstFilial.List(i), "-") + 1, (VB.InStr(VB.InStr(lstFilial.List(i), "-") + 1, lstFilial.List(i), "-") - (VB.InStr(lstFilial.List(i), "-") + 1)))) & ")"
            End If
        Next
        If bRestr Then s = s & ")" : bRestr = False
        'Selecao para o Lotacao
        If CR77Lib.P_EmpLotac = "000" Then
            For i = 1 To iQtdeLotac
                If i = 1 Then
                    s = s & " AND {PESSOA_FUNC.pfuCodLotacao}" & " in ['" & Trim(vLotacao(i)) & "'"
                Else
                    s = s & ", '" & Trim(vLotacao(i)) & "'"
                End If
            Next i
            If iQtdeLotac > 0 Then
                s = s & "]"
            End If
        Else
            bRestr = False
            For i = 0 To lstLotac.ListCount - 1
                If lstLotac.Selected(i) Then
                    If Not bRestr Then
                        bRestr = True
                        s = s & " AND ("
                    Else
                        s = s & " OR "
                    End If
                    s = s & "({MATRICULA_EXTERNA.mteCodEmpresa}" & " = '" & Trim(VB.Mid(lstLotac.List(i), 1, VB.InStr(lstLotac.List(i), "-") - 1)) & "'"
                    ' A row "001 - TR01             - Name" gives company '001' and lotação
                    ' 'TR01'. The code is trimmed after the 17-character padding.
                    s = s & " AND {PESSOA_FUNC.pfuCodLotacao}" & " = '" & Trim(VB.Mid(lstLotac.List(i), VB.InStr(lstLotac.List(i), "-") + 1, (VB.InStr(VB.InStr(lstLotac.List(i), "-") + 1, lstLotac.List(i), "-") - (VB.InStr(lstLotac.List(i), "-") + 1)))) & "')"
                End If
            Next
            If bRestr Then s = s & ")" : bRestr = False
        End If

        'Selecao para o Cargo
        If CR77Lib.P_EmpCargo = "000" Then
            For i = 1 To iQtdeCargo
                If i = 1 Then
                    s = s & " AND {PESSOA_FIS_FUNC.pffCodCargo}" & " in ['" & Trim(vCargo(i)) & "'"
                Else
                    s = s & ", '" & Trim(vCargo(i)) & "'"
                End If
            Next i
            If iQtdeCargo > 0 Then
                s = s & "]"
            End If
        Else
            bRestr = False
            For i = 0 To lstCargo.ListCount - 1
                If lstCargo.Selected(i) Then
                    If Not bRestr Then
                        bRestr = True
                        s = s & " AND ("
                    Else
                        s = s & " OR "
                    End If
                    s = s & "({MATRICULA_EXTERNA.mteCodEmpresa}" & " = '" & Trim(VB.Mid(lstCargo.List(i), 1, VB.InStr(lstCargo.List(i), "-") - 1)) & "'"
                    s = s & " AND {PESSOA_FIS_FUNC.pffCodCargo}" & " = '" & Trim(VB.Mid(lstCargo.List(i), VB.InStr(lstCargo.List(i), "-") + 1, (VB.InStr(VB.InStr(lstCargo.List(i), "-") + 1, lstCargo.List(i), "-") - (VB.InStr(lstCargo.List(i), "-") + 1)))) & "')"
                End If
            Next
            If bRestr Then s = s & ")" : bRestr = False
        End If

        'Selecao para o Tipo Pessoa
        For i = 1 To iQtdeTpPess
            If i = 1 Then
                s = s & " AND {PESSOA_PESS.pesTipoPessoa} in ['" & Trim(vTpPess(i)) & "'"
            Else
                s = s & ", '" & Trim(vTpPess(i)) & "'"
            End If
        Next

        If iQtdeTpPess > 0 Then
            s = s & "]"
        End If

        'Selecao para o Treinamento os cursos
        If CR77Lib.P_EmpCurso = "000" Then
            For i = 1 To iQtdeCurso
                If i = 1 Then
                    s = s & " AND {TRN_CURSO.crsCodCurso}" & " in ['" & Trim(vCurso(i)) & "'"
                Else
                    s = s & ", '" & Trim(vCurso(i)) & "'"
                End If
            Next i
            If iQtdeCurso > 0 Then
                s = s & "]"
            End If
        Else
            bRestr = False
            For i = 0 To lstCurso.ListCount - 1
                If lstCurso.Selected(i) Then
                    If Not bRestr Then
                        bRestr = True
                        s = s & " AND ("
                    Else
                        s = s & " OR "
                    End If
                    s = s & "({TRN_CURSO.crsCodEmpresa}" & " = '" & Trim(VB.Mid(lstCurso.List(i), 1, VB.InStr(lstCurso.List(i), "-") - 1)) & "'"
                    s = s & " AND {TRN_CURSO.crsCodCurso}" & " = '" & Trim(VB.Mid(lstCurso.List(i), VB.InStr(lstCurso.List(i), "-") + 1, (VB.InStr(VB.InStr(lstCurso.List(i), "-") + 1, lstCurso.List(i), "-") - (VB.InStr(lstCurso.List(i), "-") + 1)))) & "')"
                End If
            Next
            If bRestr Then s = s & ")" : bRestr = False
        End If
        bRestr = False
        ' UBound equals iQtdeEmpresas here, because the company loop resized vEmpresa to exactly
        ' the tick count.
        For i = 1 To UBound(vEmpresa)
            ' Asks CR_GetSqlRelRestricao for extra branch and lotação conditions under the
            ' restriction type of each ticked company. Companies that return text are ORed
            ' together inside one AND group as (company = X plus their conditions). Companies that
            ' return blank text add no clause.
            sFilSel = CR77Lib.CR_GetSqlRelRestricao(VB.Trim(vEmpresa(i)), "{MATRICULA_EXTERNA.mteNroFilial}", "{PESSOA_FUNC.pfuCodLotacao}", CR77Lib.oSegMgr.CR_TipoRestricao(vEmpresa(i)))
            If Trim(sFilSel) <> "" Then
                If Not bRestr Then
                    s = s & " AND (({MATRICULA_EXTERNA.mteCodEmpresa} = '" & vEmpresa(i) & "'" & sFilSel & ")"
                Else
                    s = s & " OR ({MATRICULA_EXTERNA.mteCodEmpresa} = '" & vEmpresa(i) & "'" & sFilSel & ")"
                End If
                bRestr = True
            End If
        Next
        If bRestr Then s = s & ") "
        'Selecao da Data de Apresentação
        s = s & " AND {TRN_EVENTO.EVEDATAINICIO}" & " in Date(" & VB.Year(xDataInicio) & "," & VB.Month(xDataInicio) & "," & VB.DateAndTime.Day(xDataInicio) & ") to " & " Date(" & VB.Year(xDataFimAp) & "," & VB.Month(xDataFimAp) & "," & VB.DateAndTime.Day(xDataFimAp) & ")"

        ' Person codes are numeric, so they go in unquoted, for example [15,27]. With no
        ' collaborator ticked, the formula has no person filter.
        If iQtdeColab > 0 Then
            'Selecao por Pessoa
            For i = 1 To iQtdeColab
                If i = 1 Then
                    s = s & " AND {MATRICULA_EXTERNA.mteCodPessoa} IN [" & vtCodPessoa(i)
                Else
                    s = s & "," & vtCodPessoa(i)
                End If
            Next
            s = s & "]"
        End If
        Report1.SelectionFormula = s
        ' The company name has its single quotes doubled so the formula stays a valid string. The
        ' form label is wrapped in parentheses.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("CodFicha= '" & Me.txCodFicha.Text & "'", 1)
        Report1.SetFormula("NomeFicha= '(" & Me.lblFicha.Text & ")'", 2)
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtfave", False, 0)
        ' Action(1) returns False when the run fails. The manager's own error code and text are
        ' then shown.
        If Not Report1.Action(1) Then
            iRetorno = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
' Restores the normal cursor after a run or an error. The early exits return before the hourglass
' is set.
TrataErro:
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume TrataErro
    End Sub

    ''' <summary>
    ''' Configures the shared picklist PL1 for the button index and opens it. Index 1 lists the
    ''' enabled form headers, sorted by code or by name. The hourglass set here is cleared by
    ''' PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        Me.PL1.DBClasse = (CR77LibLogin.HSIS.BDClasse)
        Me.PL1.DBConexao = (CR77LibLogin.HSIS.BDConexao)
        Me.PL1.Indice = Index
        Select Case Index
            Case 1
                Me.PL1.Tipo = 0
                Me.PL1.Titulo = "Fichas de Entrevista de Eficácia"
                Me.PL1.Campo1 = "efhCodFicha"
                Me.PL1.Campo2 = "efhDenominacao"
                ' Only the part from the table name onwards: the table and its WHERE. Campo1 and
                ' Campo2 give the code and name columns.
                Me.PL1.Sql = "TRN_AVALEFIC_FICHAHDR WHERE  (efhHabilitado = 0 OR efhHabilitado Is Null)"
                Me.PL1.SqlOrdCod = "ORDER BY efhCodFicha ASC"
                Me.PL1.SqlOrdAlfa = "ORDER BY efhDenominacao ASC"
            Case Else
        End Select
        Me.PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Mirror of cmdDesmTodos: ticks every row of the list on the active tab, using the same
    ''' tab-to-list mapping.
    ''' </summary>
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim Flg As Short
        Select Case Me.SSTab1.Tab
            Case 0
                lstEmpresa.Visible = False
                For Flg = 0 To lstEmpresa.ListCount - 1
                    lstEmpresa.Selected(Flg) = True
                Next
                lstEmpresa.Visible = True
            Case 1
                lstFilial.Visible = False
                For Flg = 0 To lstFilial.ListCount - 1
                    lstFilial.Selected(Flg) = True
                Next
                lstFilial.Visible = True
            Case 2
                Me.lstLotac.Visible = False
                For Flg = 0 To lstLotac.ListCount - 1
                    lstLotac.Selected(Flg) = True
                Next
                Me.lstLotac.Visible = True
            Case 3
                Me.lstCargo.Visible = False
                For Flg = 0 To lstCargo.ListCount - 1
                    lstCargo.Selected(Flg) = True
                Next
                Me.lstCargo.Visible = True
            Case 4
                Me.lstCurso.Visible = False
                For Flg = 0 To lstCurso.ListCount - 1
                    lstCurso.Selected(Flg) = True
                Next
                Me.lstCurso.Visible = True
            Case 5
                Me.lstTpPess.Visible = False
                For Flg = 0 To lstTpPess.ListCount - 1
                    lstTpPess.Selected(Flg) = True
                Next
                Me.lstTpPess.Visible = True
            Case 6
                Me.LstColab.Visible = False
                For Flg = 0 To LstColab.ListCount - 1
                    LstColab.Selected(Flg) = True
                Next
                Me.LstColab.Visible = True
                If LstColab.ListCount > 0 Then LstColab.ListIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Adds the person returned by the picker as "matrícula  -  name  (Filial: n)" and ticks the
    ''' row. The person code is kept in ItemData, which sImprime reads. Picking the same person
    ''' twice adds a second row with the same code.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
		VB6.VB6Methods.DoEvents6()
		
		If Status Then
			With Me.CRMATR1
				Me.LstColab.AddItem(.CR_oMatricula & "  -  " & .CR_oNomePessoa & "  (Filial: " & .CR_oNroFilial & ")", -1)
				Me.LstColab.ItemData(Me.LstColab.NewIndex) = .CR_oCodPessoa
				Me.LstColab.Selected(Me.LstColab.NewIndex) = True
			End With
		End If
	End Sub
	
	
	
	Private Sub CRTBAR1_Clicado(ByVal button As VB6.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1
        Dim iRetorno As Short
        ' SAI unloads the form and IMPRIME runs the report. sImprime handles its own errors, so
        ' this handler catches only errors raised by the unload.
        Select Case button.Key
            Case "SAI"
                'Quando for para voltar para o menu anterior esta rotina deverá estar aqui dentro
                VB6.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
        Exit Sub
L1:
        iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 45
        Me.Left = 45
		
		'Titulo do tooxbar
		Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		
		Me.CRTBAR1.CR_SetBarra("0000001")

        ' The dependent loaders below read the ticks on lstEmpresa, so this company load must come
        ' first.
        Me.lstEmpresa.Clear()
        CRObsoletas.CR_sCarregaEmpresasLstBox(Me.lstEmpresa, CR77LibLogin.HSIS.UsrNome, CR77LibLogin.HSIS.UsrNivel, CR77LibLogin.HSIS.CodEmpresa)
        CRObsoletas.CR_sCarregaEmpresas(Me.cbEmpresa, CR77LibLogin.HSIS.UsrNome, CR77LibLogin.HSIS.UsrNivel, CR77LibLogin.HSIS.CodEmpresa)

        sListaFilial()
        sListaLotacao(0)
        sListaCargo(0)
        sListaCurso()
        sListaTpPess()

        ' These settings are applied before CR_fStartMATRIC hands them to CRMATR1.
        With CRLibMatric.MATRIC
            .Cadastro = 0 'Funcionarios
            .Pessoa = 0 'Pessoa Fisica
            .Situacao = 0 'Situacao Ativa
            .PermiteSelecao = True
            .TituloQuadro = "Emissão Individual"
            CRLibMatric.CR_fStartMATRIC(Me.CRMATR1)
        End With
        Me.LstColab.Clear()

        'prénumeração de formulario - carregar aqui o nome da ficha destinada a treinamentos
        Me.lblFicha.Caption = ""
        With Me.oFARHdr
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        ' Counts the enabled headers while keeping the code and name of the last one seen. Exactly
        ' one enabled header fills the form fields. More than one clears them so the user must
        ' choose. None leaves them empty.
        Dim NumHdr As Short = 0
        With Me.oFARHdr
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                If .Habilitado = 0 Then
                    NumHdr = NumHdr + 1
                    Me.txCodFicha.Text = .CodFicha
                    Me.lblFicha.Caption = .Denominacao
                End If
                .LeProximo()
            Loop
            If NumHdr > 1 Then
                Me.txCodFicha.Text = ""
                Me.lblFicha.Caption = ""
            End If
        End With

        ' Replaces the instance created with the field, then applies the preview settings under
        ' the form caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

    End Sub
	
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
	
	''' <summary>
	''' Lists every person type as "code - name", with no company or enabled filter. Its error
	''' handling follows the same rule: a return of 5 resumes at the next statement, anything else
	''' jumps to cleanup.
	''' </summary>
	Private Sub sListaTpPess()
		On Error GoTo TrataErro
		
		Dim xFuncao As String
		Dim iRetorno As Short
		Dim s As String
		Dim bRestr As Boolean
		
		lstTpPess.Clear()
		
		Sql = "Select * from TIPO_PESSOA Order by tppCodTipoPessoa ASC"
		
		dsetaux = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
		Do While Not dsetaux.EOF
			lstTpPess.AddItem(dsetaux.Fields("tppCodTipoPessoa").Value & " - " & dsetaux.Fields("tppDenominacao").Value, -1)
			dsetaux.MoveNext()
		Loop 
Flag:
		If Not dsetaux Is Nothing Then
			dsetaux.Close()
		End If
		dsetaux = Nothing
		Exit Sub
		
TrataErro: 
		iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoas")
		If iRetorno = 5 Then
			Resume Next
		End If
		Resume Flag
	End Sub
	
	''' <summary>
	''' Loads lotações for the companies in scope, following the same company rules as the course
	''' loader. pHab 0 keeps only the enabled rows; any other value, such as the checkbox value
	''' passed by SSTab1_Click, includes disabled ones.
	''' </summary>
	Private Sub sListaLotacao(ByRef pHab As Short)
		On Error GoTo TrataErro
		'
		'Rotina para carga do list lotação
		'
		Dim xFuncao As String
		Dim iRetorno As Short
		Dim xLinha As Integer
		Dim bRestr As Boolean
		Dim xFilIn As String 'Auxiliar para as filiais que estarão no sql
		Dim s As String
		Dim t As String
		Dim q As Short
		Dim i As Short
		Dim iInd As Short
		Dim j As Short
		
		If CR77Lib.P_EmpLotac <> "000" Then
			
			EmpSel = ""
			Me.LblLotacao.Caption = "Empresa - Código - Descrição"
			For i = 0 To Me.lstEmpresa.ListCount - 1
				If lstEmpresa.Selected(i) Then
					lstEmpresa.ListIndex = i
					EmpSel = EmpSel & "'" & VB.Replace(VB.Trim(VB.Left(lstEmpresa.Text, InStr(1, lstEmpresa.Text, "-") - 1)), "'", "''") & "',"
				End If
			Next 
			If EmpSel = "" Then
				iRetorno = CR77Lib.oErr.CR_Msg(816, 16, "Crítica")
				Me.SSTab1.Tab = 0
				Exit Sub
			Else
				EmpSel = VB.Left(EmpSel, Len(EmpSel) - 1)
			End If
		Else
			Me.LblLotacao.Caption = "Código - Descrição"
			EmpSel = "'" & CR77Lib.P_EmpLotac & "'"
		End If
		lstLotac.Clear()
		
		Sql = "SELECT lotCodEmpresa, lotCodlotacao, lotDenominacao FROM LOTACAO"
		Sql = Sql & " WHERE lotCodEmpresa in (" & EmpSel & ")"
		If pHab = 0 Then
			Sql = Sql & " And (lotHabilitado = 0 or lotHabilitado is Null)"
		End If
		Sql = Sql & " ORDER BY lotCodEmpresa, lotCodLotacao ASC"
		
		dsetaux = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
		Do While Not dsetaux.EOF
			If CR77Lib.P_EmpLotac <> "000" Then
				lstLotac.AddItem(dsetaux.Fields("lotCodEmpresa").Value & " - " & VB.Left(VB.Trim(dsetaux.Fields("lotCodlotacao").Value) & Space(17), 17) & " - " & dsetaux.Fields("lotDenominacao").Value, -1)
			Else
				' The code is padded or cut to 17 characters. sImprime finds the code between the
				' hyphens and trims it.
				lstLotac.AddItem(VB.Left(VB.Trim(dsetaux.Fields("lotCodlotacao").Value) & Space(17), 17) & " - " & dsetaux.Fields("lotDenominacao").Value, -1)
			End If
			dsetaux.MoveNext()
		Loop 
Flag:
		If Not dsetaux Is Nothing Then
			dsetaux.Close()
		End If
		dsetaux = Nothing
		Exit Sub
TrataErro: 
		iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Lotações")
		If iRetorno = 5 Then
			Resume Next
		End If
		Resume Flag
	End Sub
	
	''' <summary>
	''' Loads positions for the companies in scope, with the same company and pHab rules as the
	''' lotação loader. Codes are padded or cut to 8 characters.
	''' </summary>
	Private Sub sListaCargo(ByRef pHab As Short)
		On Error GoTo TrataErro
		
		Dim xFuncao As String
		Dim iRetorno As Short
		Dim xLinha As Integer
		Dim bRestr As Boolean
		Dim s As String
		Dim t As String
		Dim xPathTabAditNat As String
		Dim i As Short
		Dim iInd As Short
		
		If CR77Lib.P_EmpCargo <> "000" Then
			
			EmpSel = ""
			Me.LblCargos.Caption = "Empresa - Código - Descrição"
			For i = 0 To Me.lstEmpresa.ListCount - 1
				If lstEmpresa.Selected(i) Then
					lstEmpresa.ListIndex = i
					EmpSel = EmpSel & "'" & VB.Replace(VB.Trim(VB.Left(lstEmpresa.Text, InStr(1, lstEmpresa.Text, "-") - 1)), "'", "''") & "',"
				End If
			Next 
			If EmpSel = "" Then
				iRetorno = CR77Lib.oErr.CR_Msg(816, 16, "Crítica")
				Me.SSTab1.Tab = 0
				Exit Sub
			Else
				EmpSel = VB.Left(EmpSel, Len(EmpSel) - 1)
			End If
		Else
			Me.LblCargos.Caption = "Código - Descrição"
			EmpSel = "'" & CR77Lib.P_EmpCargo & "'"
		End If
		lstCargo.Clear()
		
		Sql = "Select CodEmpresa, CodCargo, Denominacao From CES_CARGO"
		Sql = Sql & " Where CodEmpresa in (" & EmpSel & ") "
		If pHab = 0 Then
			Sql = Sql & " AND (Habilitado = 0 or Habilitado is Null)"
		End If
		Sql = Sql & " Order by CodEmpresa, CodCargo ASC"
		
		dsetaux = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
		Do While Not dsetaux.EOF
			If CR77Lib.P_EmpCargo <> "000" Then
				lstCargo.AddItem(dsetaux.Fields("CodEmpresa").Value & " - " & VB.Left(VB.Trim(dsetaux.Fields("CodCargo").Value) & Space(8), 8) & " - " & dsetaux.Fields("Denominacao").Value, -1)
			Else
				lstCargo.AddItem(VB.Left(VB.Trim(dsetaux.Fields("CodCargo").Value) & Space(8), 8) & " - " & dsetaux.Fields("Denominacao").Value, -1)
			End If
			dsetaux.MoveNext()
		Loop 
Flag:
		If Not dsetaux Is Nothing Then
			dsetaux.Close()
		End If
		dsetaux = Nothing
		Exit Sub
		
TrataErro: 
		iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Cargos")
		If iRetorno = 5 Then
			Resume Next
		End If
		Resume Flag
	End Sub

    ''' <summary>
    ''' Loads branches for the ticked companies, or for every listed company when CR_TipoRestricao
    ''' is at least 2. Under restriction type above 1, a user with UsrNivel above 0 sees only
    ''' branches linked to one of their profiles. Every other user sees all enabled branches.
    ''' </summary>
    Private Sub sListaFilial()
        On Error GoTo TrataErro
        'Rotina para carga do list de filiais
        '
        Dim xFuncao As String
        Dim iRetorno As Short
        Dim xLinha As Integer
        Dim bRestr As Boolean
        Dim xFilIn As String 'Auxiliar para as filiais que estarão no sql
        Dim s As String
        Dim t As String
        Dim i As Short
        Dim j As Short
        Dim iInd As Short
        Dim iLastApont As Short
        Dim iLastEvento As Short
        Dim iEventosApont As Short
        Dim QtEvento As Short
        Dim iCont As Short

        EmpSel = ""
        For i = 0 To Me.lstEmpresa.ListCount - 1
            If (lstEmpresa.Selected(i) Or (CR77Lib.oModObj.CR_TipoRestricao >= 2)) Then
                lstEmpresa.ListIndex = i
                EmpSel = EmpSel & "'" & VB.Replace(VB.Trim(VB.Left(lstEmpresa.Text, InStr(1, lstEmpresa.Text, "-") - 1)), "'", "''") & "',"
            End If
        Next
        If EmpSel = "" Then
            iRetorno = CR77Lib.oErr.CR_Msg(816, 16, "Crítica")
            Me.SSTab1.Tab = 0
            Exit Sub
        Else
            EmpSel = VB.Left(EmpSel, Len(EmpSel) - 1)
        End If

        Me.lstFilial.Clear()

        ' DISTINCT matters because the profile join can reach the same branch through several
        ' profiles.
        Sql = "SELECT DISTINCT F.filCodEmpresa,F.filNroFilial,F.filNomeFilial "
        If CR77LibLogin.HSIS.UsrNivel > 0 And CR77Lib.oModObj.CR_TipoRestricao > 1 Then
            Sql = Sql & " FROM FILIAL F,SIS_PERFIL_FILIAL PF"
            Sql = Sql & " WHERE F.filCodEmpresa = PF.CodEmpresa"
            Sql = Sql & " AND F.filNroFilial = PF.NroFilial"
            Sql = Sql & " AND F.filCodEmpresa  in (" & EmpSel & ")"
            Sql = Sql & " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
            Sql = Sql & " AND PF.CodPerfil IN "
            Sql = Sql & " (SELECT UP.CodPerfil FROM SIS_USUARIO_PERFIL UP"
            ' The user name is upper-cased and its quotes doubled before it goes into the
            ' subquery.
            Sql = Sql & " WHERE UP.CodUsuario='" & VB.Replace(UCase(CR77LibLogin.HSIS.UsrNome), "'", "''") & "')"
        Else
            Sql = Sql & " FROM FILIAL F"
            Sql = Sql & " WHERE F.filCodEmpresa  in (" & EmpSel & ")"
            Sql = Sql & " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
        End If
        Sql = Sql & " ORDER BY F.filCodEmpresa, F.filNroFilial ASC"
        dsetaux = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
        Do While Not dsetaux.EOF
            ' The branch number is left-padded to 4 digits, so 12 becomes 0012. sImprime reads
            ' exactly these 4 characters after the first "- ".
            lstFilial.AddItem(dsetaux.Fields("filCodEmpresa").Value & " - " & VB.Right("0000" & dsetaux.Fields("FilNroFilial").Value, 4) & " - " & dsetaux.Fields("filNomeFilial").Value, -1)
            dsetaux.MoveNext()
        Loop
Flag:
        If Not dsetaux Is Nothing Then
            dsetaux.Close()
        End If
        dsetaux = Nothing
        Exit Sub

TrataErro:
        iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Filiais")
        If iRetorno = 5 Then
            Resume Next
        End If
        Resume Flag
    End Sub
	
	''' <summary>
	''' Copies the ticked person-type codes into vTpPess from index 1, using the trimmed text before
	''' the first hyphen. With nothing ticked, the array is cut down to index 0 only.
	''' </summary>
	Private Function fSelTpPess() As Object
		Dim cont As Short
		Dim i As Short
		cont = 0
        ReDim Preserve vTpPess(cont)
		If lstTpPess.SelCount > 0 Then
			For i = 0 To lstTpPess.ListCount - 1
				If lstTpPess.Selected(i) Then
					cont = cont + 1
                    ReDim Preserve vTpPess(cont)
                    vTpPess(cont) = VB.Trim(VB.Mid(lstTpPess.List(i), 1, InStr(lstTpPess.List(i), "-") - 1))
				End If
			Next 
		End If
	End Function
	
	''' <summary>
	''' Same pattern as the person-type helper, applied to lotação rows and vLotacao.
	''' </summary>
	Private Function fSelLotacao() As Object
		Dim cont As Short
		Dim i As Short
		cont = 0
        ReDim Preserve vLotacao(cont)
		If lstLotac.SelCount > 0 Then
			For i = 0 To lstLotac.ListCount - 1
				If lstLotac.Selected(i) Then
					cont = cont + 1
                    ReDim Preserve vLotacao(cont)
                    vLotacao(cont) = VB.Trim(VB.Mid(lstLotac.List(i), 1, InStr(lstLotac.List(i), "-") - 1))
				End If
			Next 
		End If
	End Function
	
	''' <summary>
	''' Same pattern as the person-type helper, applied to position rows and vCargo.
	''' </summary>
	Private Function fSelCargo() As Object
		Dim cont As Short
		Dim i As Short
		cont = 0
        ReDim Preserve vCargo(cont)
		If lstCargo.SelCount > 0 Then
			For i = 0 To lstCargo.ListCount - 1
				If lstCargo.Selected(i) Then
					cont = cont + 1
                    ReDim Preserve vCargo(cont)
                    vCargo(cont) = VB.Trim(VB.Mid(lstCargo.List(i), 1, InStr(lstCargo.List(i), "-") - 1))
				End If
			Next 
		End If
	End Function
	
	''' <summary>
	''' Fills vFilial from index 1 with the text before the first hyphen, converted by CShort. When
	''' nothing is ticked and the restriction type is at least 2, it takes every row instead.
	''' </summary>
	Private Function fSelFilial() As Object
		Dim cont As Short
		Dim i As Short
		cont = 0
        ReDim Preserve vFilial(cont)
		If lstFilial.SelCount > 0 Then
			For i = 0 To lstFilial.ListCount - 1
				If lstFilial.Selected(i) Then
					cont = cont + 1
                    ReDim Preserve vFilial(cont)
                    vFilial(cont) = CShort(VB.Mid(lstFilial.List(i), 1, InStr(lstFilial.List(i), "-") - 1))
				End If
			Next 
		ElseIf CR77Lib.oModObj.CR_TipoRestricao >= 2 Then 
			For i = 0 To lstFilial.ListCount - 1
				cont = cont + 1
                ReDim Preserve vFilial(cont)
                vFilial(cont) = CShort(VB.Mid(lstFilial.List(i), 1, InStr(lstFilial.List(i), "-") - 1))
			Next 
		End If
	End Function
	
    ''' <summary>
    ''' Wired in New. The branch, lotação, position and course lists follow the companies ticked on
    ''' the first tab, so leaving that tab after the ticks changed reloads them; with no company
    ''' ticked the loaders warn and come back to the first tab.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short)
        ' The flag is cleared before the reload starts. A reload stopped by the empty-company
        ' check is therefore not retried until lstEmpresa is clicked again.
        If PreviousTab <> 0 Or iSelEmpresa = 0 Then Exit Sub
        iSelEmpresa = 0
        sListaFilial()
        ' sListaFilial sends the tab back to 0 when no company is in scope. Stopping here keeps
        ' the other loaders from repeating the same warning.
        If Me.SSTab1.Tab = 0 Then Exit Sub
        ' Each checkbox value becomes pHab, so a ticked box also lists the disabled lotações or
        ' positions.
        sListaLotacao(ChkHabilitado(0).Value)
        sListaCargo(ChkHabilitado(1).Value)
        sListaCurso()
    End Sub

    Private Sub lstEmpresa_Click() Handles lstEmpresa.Click
        iSelEmpresa = 1
    End Sub
	
	''' <summary>
	''' Receives the picklist choice under the Indice set by cmdPLst_Click. For index 1 it copies
	''' the code and name into the form fields. The cursor is reset even when Status is false.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		Dim iRetorno As Short
		
		If Status Then
			'Quando o status for true ele carrega os retornos no text ou label equivalente
			Select Case Indice
				Case 1
					Me.txCodFicha.Text = CStr(Me.PL1.Retorno1)
					Me.lblFicha.Caption = CStr(Me.PL1.Retorno2)
			End Select
		End If
		Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Shows the picklist's error and clears the hourglass set by cmdPLst_Click.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Dim iRetorno As Short
		iRetorno = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
		Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
	End Sub
End Class
