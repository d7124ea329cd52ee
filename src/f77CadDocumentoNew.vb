' Links document files to a course and event pair and lists the files already linked. The caller
' sets the course and event codes, then loading fills the category combo and scans every
' DOCUMENTO_DETALHE location for files named with that row's identification code followed by
' course_event. Choosing a category reloads the type list, choosing a type builds the destination
' path in lblLocalDoc, and the link button copies a chosen file to that path and rescans. Combo
' and list rows carry a key from column 201, which the click handlers slice back out. Selecting a
' listed file looks up a viewer by extension, and the open button or a double-click starts it.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods

Partial Friend Class f77CadDocumentoNew
	Inherits VBLibrary.VB6Form

    Private mCodCurso As String = ""
    Private mCodEvento As String = ""

    Private lsUsrPrivInd As String = "" 'TrNone|TrConsult|TrPartic

    Private fLoading As Boolean

    Private oDCDet As New o77DocColabDetalhe
    Private oDCPar As New o77DocColabParametros
    Private sCodGrupo As String = ""
    Private sCodDocumento As String = ""
    Private sCodIdentificacao As String = ""
    Private sNomeExterno As String = ""
    Private sArqDoc As String = ""
    Private sPrgDoc As String = ""
    Private sIdPess As String = ""
    Private vtTpArq() As String
    Private vtPrgVis() As String

    ''' <summary>
    ''' ANSI shell32 entry, used by cmdAbre_Click to open a file with the program Windows associates
    ''' with it when no viewer is configured.
    ''' </summary>
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Must be set before the form loads, because Form_Load searches with it and
    ''' lstDenomDocumento_Click builds new file names from it.
    ''' </summary>
    Public WriteOnly Property CR_CodEvento() As String
        Set(ByVal Value As String)
            mCodEvento = Value
        End Set
    End Property

    Public WriteOnly Property CR_CodCurso() As String
        Set(ByVal Value As String)
            mCodCurso = Value
        End Set
    End Property

    Private Sub cboTpDoc_Click() Handles cboTpDoc.Click
        ' Clears the destination from any earlier type choice, so a path built for another
        ' category cannot be reused.
        lblLocalDoc.Caption = ""

        ' The group code is read from column 201 of the chosen category's text; a CODGRUPO
        ' containing a quote would break this filter.
        Call CR77Lib.oModObj.CR_f77pCarregaCboGenerica("DOCUMENTO_DETALHE", "DENOMINACAO", "", "CODDOCUMENTO", "CODGRUPO = '" & Mid(cboTpDoc.Text, 201, 10) & "'", True, "DENOMINACAO", lstDenomDocumento, False)
    End Sub

    Private Sub cmdAbre_Click() Handles cmdAbre.Click
        On Error GoTo Err_Renamed
        If Trim(lbldoc.Caption) = "" Then Exit Sub
        ' A leading space means lstDocsColab_Click found no viewer, so the label holds only the
        ' path and the shell opens it by file association.
        If VB.Left(lbldoc.Caption, 1) = " " Then
            Call ShellExecute(hWnd, "open", Trim(lbldoc.Caption), vbNullString, vbNullString, 1)
            Exit Sub
        End If
        ' Otherwise the label is a full command line, the viewer followed by the quoted path.
        Shell(Trim(lbldoc.Caption) + "", vbMinimizedFocus)
Exit_cmdAbre_Click:
        Exit Sub
' Any launch error is dropped silently and the form stays as it was.
Err_Renamed:
        Resume Exit_cmdAbre_Click
    End Sub

    Private Sub cmdVincula_Click() Handles cmdVincula.Click
        Dim vArqOrigem As String = ""
        Dim vTipoArq As String = ""
        Dim vArqDestino As String = ""
        Dim vPesq As String = ""

        On Error GoTo Err_cmdVincula_Click
        If cboTpDoc.ListIndex = -1 Then 'Categoria do doc
            MsgBox6("Selecione a Categoria do Documento!", vbInformation, Nothing)
            cboTpDoc.SetFocus()
            GoTo Exit_cmdVincula_Click
        End If

        If lstDenomDocumento.SelCount = 0 Then 'Tipo do doc
            MsgBox6("Selecione o Tipo do Documento!", vbInformation, Nothing)
            lstDenomDocumento.SetFocus()
            GoTo Exit_cmdVincula_Click
        End If

        With cmdDialog
            .DialogTitle = "Salvar arquivo de Exportação Como"
            .InitDir = CR77LibLogin.HSIS.DiretorioTemp
            ' With CancelError set, cancelling raises an error before vArqOrigem is filled, so the
            ' handler below shows no message.
            .CancelError = True
            .Filter = "(*.*) | *.*"
            .FileName = "*.*"
            ' Action 2 shows the Save As dialog, here used to pick the source file.
            .Action = 2
            vArqOrigem = UCase(.FileName)
            ' Takes the text after the last dot, e.g. "C:\X\A.PDF" has length 10 and last dot at
            ' 7, giving "PDF".
            vTipoArq = VB.Right(vArqOrigem, Len6(vArqOrigem) - InStrRev(vArqOrigem, ".") + 0)
            'PEGA O DIRETORIO E O NOME DO ARQUIVO NO LABEL
            vArqDestino = lblLocalDoc.Caption & "." & vTipoArq
            ' The destination name was built in lstDenomDocumento_Click. If no type was clicked
            ' since the last category change, the label is empty and the copy fails into the error
            ' handler.
            ' The chosen file as named: file names keep their case outside Windows.
            FileCopy(.FileName, vArqDestino)
            MsgBox6("Arquivo gerado com sucesso!", vbInformation, Nothing)
            'PEGA OS DOCUMENTOS VINCULADOS AO COLABORADOR, EMPRESA DE DOCUMENTO SELECIONADO
            vPesq = mCodCurso & "_" & mCodEvento
            ' Rescans with the same pattern as Form_Load, so the new copy appears in lstDocsColab.
            Call sProcuraArquivos(vPesq)
            cboTpDoc.ListIndex = -1
            lstDenomDocumento.ListIndex = -1
        End With
Exit_cmdVincula_Click:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_cmdVincula_Click:
        ' Only errors after a file was chosen are reported; a cancelled dialog exits quietly.
        If vArqOrigem <> "" Then Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Exit_cmdVincula_Click
    End Sub

    Private Sub sProcuraArquivos(ByRef vPesq As String)
        Dim SQL As String = ""
        Dim rdoDocColab As ADODB.Recordset
        Dim vArqDestino As String = ""
        Dim vPesq1 As String = ""
        Dim vDoc As String = ""
        Dim i As Integer
        Dim vDir As String = ""

        lstDocsColab.Clear()
        'VERIFICA SE EXISTE ARQUIVOS CADASTRADOS NO DIRETORIO COM O CODIDENTIFICACAO DO COLABORADOR
        SQL = SQL & "SELECT DISTINCT Localizacao, Denominacao, CodIdentificacao FROM DOCUMENTO_DETALHE "
        ' The query has no filter, so every distinct location and identification pair in
        ' DOCUMENTO_DETALHE is searched.
        rdoDocColab = CR77LibLogin.HSIS.BDConexao.Execute(SQL, , 0)
        If rdoDocColab.EOF = False Then
            Do While rdoDocColab.EOF = False
                ' Counts files for this row, so its heading and trailing blank row are added only
                ' when at least one file matched.
                i = 0
                'PEGA DENOMINACAO E MONTA O NOME DO DIRETORIO
                Dim vLoc As String = rdoDocColab.Fields("Localizacao").Value
                Dim vCodIdentificacao As String = rdoDocColab.Fields("CodIdentificacao").Value

                vDoc = " - " & StrConv6(rdoDocColab.Fields("Denominacao").Value, VBLibrary.VBA.VbStrConv.vbProperCase, 0)
                ' Matches the names cmdVincula_Click creates, e.g. identification "RG" with
                ' "C1_E2" gives pattern "RGC1_E2*.*".
                vPesq1 = vCodIdentificacao & vPesq & "*.*"

                'PEGA O PRIMEIRO ARQUIVO COM A VARIAVEL VPESQ1 (FILTRO)
                vArqDestino = Dir6(vLoc & vPesq1, FileAttribute.Normal)

                ' Dir6() with no arguments continues the last pattern, so no other Dir6 call may
                ' run inside this loop.
                Do While vArqDestino <> ""
                    If i = 0 Then lstDocsColab.AddItem(vDoc, -1)
                    'CALCULA ESPAÇO ENTRE AS PALAVRAS
                    vDir = Space(8) & vArqDestino
                    'COMPLETA O PARAMETRO LOCALIZAÇÃO PARA O PROGRAMA
                    vDir = vDir & (Space(200 - Len6(vDir)) & rdoDocColab.Fields("Localizacao").Value)
                    ' Listed as named, since the viewer is handed this path.
                    lstDocsColab.AddItem(vDir, -1)
                    i = i + 1
                    'PEGA O PROXIMO ARQUIVO
                    vArqDestino = Dir6()
                Loop
                'ESPAÇO ENTRE OS DOCUMENTOS
                If i <> 0 Then lstDocsColab.AddItem(" ", -1)
                rdoDocColab.MoveNext()
            Loop
        End If
        ' Closes the recordset on both the empty and the filled path.
        rdoDocColab.Close()
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        On Error GoTo Err_Renamed
        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case "EDITA"
                CRTBAR1.CR_SetBarra("0")

                ' Starts the program with the file as a quoted argument and does not wait for it.
                Dim vRet As Short = Microsoft.VisualBasic.Shell(VB.Chr(34) & sPrgDoc & VB.Chr(34) & VB.Chr(32) & VB.Chr(34) & sArqDoc & VB.Chr(34), vbNormalNoFocus)
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("0")
        End Select
Exit_CRTBAR1_Clicado:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_Renamed:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Exit_CRTBAR1_Clicado
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Dim vPesq As String

        CR77Lib.setaHelpContextID(Me)
        vPesq = ""
		Me.Icon = CR77LibView.FMDI.Icon

        Call CR77LibView.CR_s76CenterForm(Me)

        'Setando os parâmetros da classe
        oDCDet.BD = CR77LibLogin.HSIS.BDConexao
        oDCDet.TipoBanco = CR77LibLogin.HSIS.BDClasse

        oDCPar.BD = CR77LibLogin.HSIS.BDConexao
        oDCPar.TipoBanco = CR77LibLogin.HSIS.BDClasse

        'PEGA OS GRUPOS PARA O COMBO DE CATEGORIA
        Call CR77Lib.oModObj.CR_f77pCarregaCboGenerica("DOCUMENTO_GRUPO", "DENOMINACAO", "", "CODGRUPO", "", True, "DENOMINACAO", cboTpDoc, False)

        'Calcula os privilegios sobre Eventos
        lsUsrPrivInd = T_TRN.T_Priv.TrPartic

        CRTBAR1.CR_SetBarra("0")

        ' Stays disabled until a file row is clicked.
        cmdAbre.Enabled = False

        'PROCURA ARQUIVOS QUE CONTEM O CODCURSO E CODEVENTO EM SEU NOME PARA O COLABORADOR EM QUESTÃO
        'PESQ COM O QUE DEVE SER PESQUISADO NO NOME DO ARQUIVO
        vPesq = mCodCurso & "_" & mCodEvento
        ' Lists linked files at once, which is why the course and event codes must already be set.
        Call sProcuraArquivos(vPesq)
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        On Error Resume Next
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSAIR) Then
            ' A reply of 6 (Yes) cancels this close and routes it through the toolbar exit, which
            ' unloads the form itself.
            If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = 6 Then
                Cancel = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSAIR)
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub lstDocsColab_Click() Handles lstDocsColab.Click
        Dim vExten As String = "", k As Integer
        Dim vArq As String = "", vColab As String = ""

        cmdAbre.Enabled = False

        If lstDocsColab.SelCount > 0 Then
            For k = 0 To lstDocsColab.ListCount - 1
                If lstDocsColab.get_Selected(k) Then
                    ' The first 199 characters hold the indented file name; trimming removes the
                    ' eight-space indent.
                    vArq = Trim(VB.Left(lstDocsColab.get_List(k), 199))
                    ' Column 201 onward is the location that sProcuraArquivos appended; heading
                    ' and blank rows have none.
                    vColab = Mid(lstDocsColab.get_List(k), 201, 100)
                    ' Takes the text after the first dot, e.g. "A.PDF" has length 5 and dot at 2,
                    ' giving "PDF".
                    vExten = VB.Right(vArq, Len6(vArq) - InStr(vArq, ".") + 0)
                    ' The viewer for that extension is written into the label, which the following
                    ' lines read back as its caption.
                    Call CR77Lib.oModObj.CR_f77GetGenerica("DOCUMENTO_PARAMETROS", "programaVisualizador", "", "", "TipoArquivo = '" & Replace(vExten, "'", "''") & "'", False, "programaVisualizador", lbldoc.Text)
                    ' With no viewer the caption becomes a space plus the path, the form
                    ' cmdAbre_Click opens by association.
                    If Trim(lbldoc.Caption) = "" Then
                        lbldoc.Caption = lbldoc.Caption & " " & vColab & vArq
                    Else
                        lbldoc.Caption = lbldoc.Caption & " " & VB.Chr(34) & vColab & vArq & VB.Chr(34)
                    End If
                    ' A heading row yields " - ..." and the blank separator yields a single space,
                    ' so both are cleared and cannot be opened.
                    If VB.Left(lbldoc.Caption, 3) = " - " Or VB.Left(lbldoc.Caption, 3) = " " Then
                        lbldoc.Caption = ""
                        cmdAbre.Enabled = False
                    Else
                        lbldoc.Caption = lbldoc.Caption
                        cmdAbre.Enabled = True
                    End If
                End If
            Next k
        End If
    End Sub

    Private Sub lstDenomDocumento_Click() Handles lstDenomDocumento.Click
        Dim k As Integer
        Dim vDocumento As String = ""
        Dim vLocalDoc As String = ""

        On Error GoTo Err_Renamed
        If lstDenomDocumento.SelCount > 0 Then
            For k = 0 To lstDenomDocumento.ListCount - 1
                ' When several types are selected, the last one in list order supplies the
                ' document code.
                If lstDenomDocumento.get_Selected(k) Then vDocumento = Mid(lstDenomDocumento.get_List(k), 201, 20)
            Next k
        End If
        vLocalDoc = ""

        'PEGA DIRETORIO (CAMINHO), NOME DO DOCUMENTO E CODIDENTIFICACAO PARA VINCULA-LOS
        Call CR77Lib.oModObj.CR_f77GetGenerica("DOCUMENTO_DETALHE", "localizacao", "", "", "CODGRUPO = '" & Mid(cboTpDoc.Text, 201, 10) & "' AND CODDOCUMENTO = '" & vDocumento & "'", False, "localizacao", lblLocalDoc.Text)
        vLocalDoc = lblLocalDoc.Caption

        ' Fills the label with the identification code, which is appended directly after the
        ' location.
        Call CR77Lib.oModObj.CR_f77GetGenerica("DOCUMENTO_DETALHE", "codidentificacao", "", "", "CODGRUPO = '" & Mid(cboTpDoc.Text, 201, 10) & "' AND CODDOCUMENTO = '" & vDocumento & "'", False, "localizacao", lblLocalDoc.Text)
        vLocalDoc = vLocalDoc & lblLocalDoc.Caption
        vLocalDoc = vLocalDoc & mCodCurso & "_" & mCodEvento
        ' Adds a date and time stamp, giving e.g. "D:\DOCS\" & "RG" & "C1_E2" &
        ' "_yyyymmdd_hhmmss", to which cmdVincula_Click adds the extension.
        vLocalDoc = vLocalDoc & "_" & Format6(Today, "yyyymmdd", 0, 0) & "_" & Format6(TimeOfDay, "hhmmss", 0, 0)
        lblLocalDoc.Caption = vLocalDoc
Exit_Sub:
        Exit Sub
Err_Renamed:
        ' Any lookup error leaves the label as it was at the time of the error.
        Resume Exit_Sub
    End Sub

    Private Sub lstDocsColab_DblClick() Handles lstDocsColab.DblClick
        ' Relies on the click that precedes a double-click having already filled lbldoc.
        Call cmdAbre_Click()
    End Sub
End Class
