' Imports training participations from one of two sources: a fixed-width text file chosen through
' the dialog, or movement records read through oMovTrn, which are rebuilt into the same
' 36-character line layout. Each line goes to fImportaMov, which validates it and leaves the
' course, event, person code and status in form-level fields. cmdProcessa_Click then copies those
' fields into oImpPart and saves a participation only when its key is not already found. Rejected
' lines are written with their record number to a per-station log and set FlagErro, which brings
' up fResumo at the end. Form_Load must bind both persistence objects to the database connection
' before an import runs.
Partial Friend Class fTreinImportacao
    Inherits VBLibrary.VB6Form
    Dim oCmDialog As New VBLibrary.VB6CommonDialog
    Dim lsCdAgrup As String = ""
    Dim ArqMsg As Short
    Dim FlagErro As Boolean
    Dim sTpPess As String = ""

    Private llCodPessoa As Integer
    Private oImpPart As New oImpParticip
    Private lsUsrPrivInd As String = ""
    Private oMovTrn As New oTrnImpMovim
    Private sCodCurso As String = ""
    Private sCodEvento As String = ""
    Private lNroMatric As Integer
    Private iSituacao As Short
    Private sTipoPessoa As String = ""
    Private sCodEmpresa As String = ""
    Private iNroFilial As Short
    Private lNroReg As Integer
    Private lsCodCurso As New VBLibrary.VB6FixedString(8)
    Private lsCodEvento As New VBLibrary.VB6FixedString(8)
    Private lsMatric As New VBLibrary.VB6FixedString(10)
    Private lsSituacao As New VBLibrary.VB6FixedString(1)
    Private lsTpPess As New VBLibrary.VB6FixedString(2)
    Private lsEmpresa As New VBLibrary.VB6FixedString(3)
    Private lsFilial As New VBLibrary.VB6FixedString(4)


    '
    '--- Rotinas para selecionar parametros

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim ll As String
        Dim iCont As Short

        ll = cbTpPess.Text
        iCont = InStr(ll, "-")

        ' Keeps the text before the first hyphen as the chosen person type, so an entry "AB-Text"
        ' gives "AB"; fImportaMov uses it when opTpPessOrigem(1) is selected.
        sTpPess = Strings.Left(ll, iCont - 1)

    End Sub

    Private Sub chkMatricula_Click() Handles chkMatricula.Click
        ' Frame1 and both person-type options can be used only while person codes come from the
        ' matricula lookup.
        If chkMatricula.Value = 1 Then
            Frame1.Enabled = True
            opTpPessOrigem(0).Enabled = True
            opTpPessOrigem(1).Enabled = True
        Else
            Frame1.Enabled = False
            opTpPessOrigem(0).Enabled = False
            opTpPessOrigem(1).Enabled = False
        End If
    End Sub
    Private Sub chkModoImport_Click() Handles chkModoImport.Click
        If chkModoImport.Value = 1 Then
            frImport.Enabled = True
            cmdAbre.Enabled = True
        Else
            txArqMov.Text = ""
            ' Clearing the text runs txArqMov_Change, which disables cmdProcessa, so the button is
            ' enabled again only after that, for the mode without a file.
            cmdProcessa.Enabled = True
            frImport.Enabled = False
            cmdAbre.Enabled = False
        End If
    End Sub

    Private Sub cmdAbre_Click() Handles cmdAbre.Click
        On Error Resume Next
        oCmDialog.Action = 1
        ' Error 32755 is the common dialog's cancel code; a cancel or an empty name leaves
        ' txArqMov unchanged.
        If Err.Number = 32755 Or oCmDialog.FileName = "" Then
        Else
            txArqMov.Text = oCmDialog.FileName
        End If
        ' Returns the current drive to HSIS.Drive after the dialog, whether or not a file was
        ' picked.
        ChDrive(HSIS.Drive)
    End Sub

    Private Sub cmdProcessa_Click() Handles cmdProcessa.Click
        '
        '--- Importa as particpacoes de um arq ASCII com os seguntes dados em cada linha:
        '--- Cod. do Curso, Cod. do Evento, nro. da Matric., Situacao, Tipo de Pessoa, 
        '--- Cod. da Empresa, Nro. Filial 

        Dim MaArq As Short
        Dim linha As String = "" 'LEITURA DO REGISTRO 
        Dim lNroRegs As Integer 'NRO DE REGS 
        Dim dProgr As Double 'PROGRESSO DE LEITURA
        Dim sCorr As String = ""
        Dim iProgr As Short
        Dim ret As Short

        On Error GoTo Tratar_erro

        ' Without the import privilege the routine ends before changing anything.
        If Not CR_f76ChecaUsrPriv(T_Priv.TrImpProc, CType(4, CRSegMgr80.crEnumPrivilegios), 0) Then Exit Sub
        cmdVisualiza.Enabled = False
        If chkModoImport.Value = 1 Then
            If Trim(txArqMov.Text) = "" Then
                VBLibrary.VB6Methods.MsgBox6("Selecione o arquivo de importação!", MsgBoxStyle.Critical, "Crítica")
                Exit Sub
            End If
        End If
        ' FlagErro starts false for each run; any rejected line sets it, and at the end that
        ' decides whether the summary form opens.
        FlagErro = False
        With oImpPart
            ' Exclui runs with TotalSet on before any line is read, so it happens ahead of every
            ' Salva in this run.
            .TotalSet = True
            .Exclui()
        End With

        ret = CR_fSetProgresso("Importação Treinamentos", 2, "Inicializando...", "", 0)

        ' -1 marks the log as not yet open, so SaiProc closes it only if FreeFile6 and the open
        ' were reached.
        ArqMsg = -1
        T_ModoResumo = 0

        ArqMsg = VBLibrary.VB6FileMethods.FreeFile6(0)
        ' With station 3 the log is "IMPERR03.LOG", created new in the temp directory on each run.
        sCorr = "IMPERR" & VBLibrary.VB6Methods.Format6(HSIS.NroEstacao, "0#", 0, 0) & ".LOG"
        VBLibrary.VB6FileMethods.FileOpen6(ArqMsg, HSIS.DiretorioTemp & sCorr, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, "Ocorrencias Importacao Treinamentos")
        VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, "Arquivo: " & txArqMov.Text)
        VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, "*------------------------------")

        'ABRIR O ARQUIVO ASCII DE IMPORTACAO E IMPORTAR
        If chkModoImport.Value Then
            'DESCOBRE O TAMANHO DO ARQUIVO
            MaArq = VBLibrary.VB6FileMethods.FreeFile6(0)
            VBLibrary.VB6FileMethods.FileOpen6(MaArq, txArqMov.Text, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            ' The record count is estimated as file length over 36, the width of one record; a
            ' 360-byte file gives 10 records and a progress step of 10.
            lNroRegs = VBLibrary.VB6FileMethods.LOF6(MaArq) / 36
            dProgr = 100 / lNroRegs
            lNroReg = 0
            Do While Not VBLibrary.VB6FileMethods.EOF6(MaArq)
                linha = VBLibrary.VB6FileMethods.FileLineInput6(MaArq)
                ' Reading stops at the first empty line, even if more lines follow.
                If VBLibrary.VB6Methods.Len6(linha) = 0 Then Exit Do
                lNroReg = lNroReg + 1
                iProgr = dProgr * lNroReg
                ' The count is only an estimate, so progress is capped at 100.
                If iProgr > 100 Then iProgr = 100
                ret = CR_fSetProgresso("Importação Treinamentos", 1, "", "", iProgr)
                ret = fImportaMov((linha))
                ' 2 stops the whole import; 1 skips this line, which is already logged, and goes
                ' on to the next.
                If ret = 2 Then
                    GoTo SaiFunc
                ElseIf ret = 1 Then
                    GoTo LeProximo
                End If

                'ATUALIZA PARTICIPANTE
                With oImpPart
                    .CodEmpresa = P_EmpCurso
                    .CodCurso = sCodCurso
                    .CodEvento = sCodEvento
                    .CodPessoa = llCodPessoa
                    .Situacao = iSituacao
                    ' A participation whose key already exists is left as it is; only new ones are
                    ' saved.
                    If Not .BuscaChave() Then 'SE NAO EXISTIR ATUALIZA
                        .Salva(1)
                    End If
                    ' A nonzero Retorno from oImpPart aborts the file loop through SaiFunc, which
                    ' skips enabling cmdVisualiza.
                    If .Retorno Then GoTo SaiFunc
                End With

LeProximo:
            Loop
            ' The view button is enabled only when the loop ends without an abort.
            cmdVisualiza.Enabled = True
SaiFunc:
            ' Both the normal end and an abort pass through here, so the input file is always
            ' closed before SaiProc.
            VBLibrary.VB6FileMethods.FileClose6(MaArq)

        Else
            With oMovTrn
                lNroRegs = .CalcNroRegs()
                ' With no movements the routine leaves before the progress step, which would
                ' otherwise divide by zero.
                If lNroRegs = 0 Then
                    VBLibrary.VB6Methods.MsgBox6("Não há movimentos para importar!", MsgBoxStyle.Critical, "Importação")
                    GoTo SaiProc
                End If
                dProgr = 100 / lNroRegs
                lNroReg = 0

                .MontaSet()
                ' MontaSet opens the movement set; the loop runs while Retorno stays 0, with
                ' LeProximo moving to the next record.
                Do While .Retorno = 0
                    lNroReg = lNroReg + 1
                    iProgr = dProgr * lNroReg
                    If iProgr > 100 Then iProgr = 100
                    ret = CR_fSetProgresso("Importação Treinamentos", 1, "", "", iProgr)

                    'TRANSFORMA VALORES MOVIM. EM UMA LINHA P/ UTILIZAR ROT.DE IMPORTACAO
                    lsCodCurso.Value = .CodCurso
                    lsCodEvento.Value = .CodEvento
                    ' Numbers are zero-padded to their field widths: matricula 1234 becomes
                    ' "0000001234" and filial 7 becomes "0007".
                    lsMatric.Value = VBLibrary.VB6Methods.Format6(.NroMatricula, "000000000#", 0, 0)
                    lsSituacao.Value = .Situacao
                    lsTpPess.Value = .TipoPessoa
                    lsEmpresa.Value = .CodEmpresa
                    lsFilial.Value = VBLibrary.VB6Methods.Format6(.NroFilial, "000#", 0, 0)
                    ' The fixed-length pieces give the same layout as a file line: course 1-8,
                    ' event 9-16, matricula 17-26, status 27, person type 28-29, company 30-32,
                    ' filial 33-36.
                    linha = lsCodCurso.Value & lsCodEvento.Value & lsMatric.Value & lsSituacao.Value & lsTpPess.Value & lsEmpresa.Value & lsFilial.Value

                    ret = fImportaMov(linha)
                    If ret = 2 Then
                        GoTo SaiProc
                    ElseIf ret = 1 Then
                        GoTo LeProxMask
                    End If
                    'ATUALIZA PARTICIPACAO
                    With oImpPart
                        .CodEmpresa = P_EmpCurso
                        .CodCurso = sCodCurso
                        .CodEvento = sCodEvento
                        .CodPessoa = llCodPessoa
                        .Situacao = iSituacao
                        If Not .BuscaChave() Then 'SE NAO EXISTIR ATUALIZA
                            .Salva(1)
                        End If
                        If .Retorno Then GoTo SaiProc
                    End With

                    ' Lines rejected with 1 jump past this, so only movements imported without
                    ' error are marked as read.
                    .SetMovimLido() 'SE IMPORTOU CORRETAMENTE, MARCA O MOVIMENTO LIDO

LeProxMask:
                    .LeProximo()

                Loop
            End With
            cmdVisualiza.Enabled = True

        End If

SaiProc:
        CR_sResetProgresso()
        ' The log is closed here on every path, including after an error.
        If ArqMsg <> -1 Then VBLibrary.VB6FileMethods.FileClose6(ArqMsg)

        If FlagErro Then
            ' The summary form opens modally, only when some line was rejected.
            My.Forms.fResumo.Show(1, Nothing)
        End If

        Exit Sub

Tratar_erro:
        ' Any runtime error is reported, disables viewing and resumes at SaiProc, so progress is
        ' reset and the log closed.
        ret = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Importaçao Treinamentos")
        cmdVisualiza.Enabled = False
        Resume SaiProc

    End Sub

    Private Function fImportaMov(ByVal pLinha As String) As Short
        '
        '  --- Faz importacao da linha do arquivo
        '  --- Retorno: 0=Linha OK, 1=Erro na linha, tem de pular, 2=Erro grave

        Dim ret As Short
        Dim sCdAgrup As String = ""
        Dim sMsg As String = ""
        Dim lMatricula As Integer

        On Error GoTo TrataErro

        '*** PEGA CODIGOS DE CURSO E EVENTO
        sCodCurso = Trim(Mid(pLinha, 1, 8))
        If sCodCurso = "" Then
            sMsg = "Curso não preenchido! (Reg. Nro.:" & lNroReg & ")"
            FlagErro = True
            VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
            fImportaMov = 1
            Exit Function
        Else
            sCodEvento = Trim(Mid(pLinha, 9, 8))
            If sCodEvento = "" Then
                sMsg = "Evento não preenchido! (Reg. Nro.:" & lNroReg & ")"
                FlagErro = True
                VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
                fImportaMov = 1
                Exit Function
            End If
        End If

        '*** PEGA DADOS DA MATRICULA
        lMatricula = Val(Mid(pLinha, 17, 10))
        ' Val of a blank character gives 0, so the status field is tested for blank separately
        ' below.
        iSituacao = Val(Mid(pLinha, 27, 1))

        If Trim(Mid(pLinha, 27, 1)) = "" Then
            sMsg = "Situação não preenchida! (Reg. Nro.:" & lNroReg & ")"
            FlagErro = True
            VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
            fImportaMov = 1
            Exit Function
        End If

        ' With opEmpOrigem(1) the company always comes from HSIS.CodEmpresa; with opEmpOrigem(0)
        ' it is read from positions 30-32 further down.
        If opEmpOrigem(1).Value Then sCodEmpresa = HSIS.CodEmpresa

        '*** PEGA DADOS DA PESSOA
        If chkMatricula.Value = 1 Then
            'MONTA LINHA P/ PEGAR A COD PESSOA
            sTipoPessoa = Mid(pLinha, 28, 2)
            ' A blank person type is rejected only when the type is taken from the file; otherwise
            ' the combo's type replaces it below.
            If opTpPessOrigem(0).Value And Trim(sTipoPessoa) = "" Then
                sMsg = "Tipo de Pessoa não preenchido! (Reg. Nro.:" & lNroReg & ")"
                FlagErro = True
                VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
                fImportaMov = 1
                Exit Function
            Else
                If opEmpOrigem(0).Value Then sCodEmpresa = Mid(pLinha, 30, 3)
                If opEmpOrigem(0).Value And Trim(sCodEmpresa) = "" Then
                    sMsg = "Cód. Empresa não preenchido! (Reg. Nro.:" & lNroReg & ")"
                    FlagErro = True
                    VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
                    fImportaMov = 1
                    Exit Function
                End If

                iNroFilial = Val(Mid(pLinha, 33, 4))
                ' When P_InsNumMatr is 2 the filial must be nonzero; the lookup below sends the
                ' filial only when P_InsNumMatr is not 1, and 0 otherwise.
                If P_InsNumMatr = 2 And Val(iNroFilial) = 0 Then
                    sMsg = "Nro. Filial não preenchido! (Reg. Nro.:" & lNroReg & ")"
                    FlagErro = True
                    VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
                    fImportaMov = 1
                    Exit Function
                End If

                If opTpPessOrigem(1).Value Then 'UTILIZA TIPO PESSOA SELECIONADO
                    sTipoPessoa = sTpPess
                End If

                'PEGA AGRUP. DA PESSOA
                ret = oFAD.CR_fGetAgrupMatricula(sTipoPessoa, sCdAgrup)
                If sCdAgrup = "" Then
                    sMsg = "Tipo de Pessoa sem Cód. Agrupamento! (Reg. Nro.:" & lNroReg & ")"
                    FlagErro = True
                    VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
                    fImportaMov = 1
                    Exit Function
                End If

                '*** OBTENDO COD PESSOA A PARTIR DA MATRICULA
                lNroMatric = lMatricula
                If lNroMatric = 0 Then
                    sMsg = "Matrícula não preenchida! (Reg. Nro.:" & lNroReg & ")"
                    FlagErro = True
                    VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
                    fImportaMov = 1
                    Exit Function
                End If
                llCodPessoa = oModObj.CR_fGetMatrOuPessoa(sCodEmpresa, If(P_InsNumMatr <> 1, iNroFilial, 0), sCdAgrup, 0, lNroMatric, 1, 2)
                ' A negative person code from the lookup is logged as a nonexistent matricula.
                If llCodPessoa < 0 Then
                    sMsg = "Matrícula Inexistente! (Reg. Nro.:" & lNroReg & ")"
                    FlagErro = True
                    VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
                    fImportaMov = 1
                    Exit Function
                End If


            End If
        Else
            ' Without the matricula lookup, positions 17-26 are taken directly as the person code,
            ' and 0 rejects the line.
            llCodPessoa = lMatricula
            If llCodPessoa = 0 Then
                sMsg = "Arquivo de Importação incorreto! (Reg. Nro.:" & lNroReg & ")"
                FlagErro = True
                VBLibrary.VB6FileMethods.FilePrintLine6(ArqMsg, sMsg)
                fImportaMov = 1
                Exit Function
            End If
        End If

        fImportaMov = 0

SaiFunc:
        Exit Function

TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Crítica")
        ' A runtime error here returns 2, which makes cmdProcessa_Click abort the whole import.
        fImportaMov = 2
        Resume SaiFunc

    End Function

    Private Sub cmdVisualiza_Click() Handles cmdVisualiza.Click
        On Error Resume Next
        ' The view form opens non-modally, and any error while opening it is ignored.
        My.Forms.fTreinVisualizaImportEdita.Show(0, Nothing)
    End Sub

    '
    '--- Rotinas Padroes de Form

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        Dim iRet As Short

        Select Case button.Key

            ' Only the "SAI" toolbar key is handled; it unloads the form.
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

        End Select

        Exit Sub

TrataErro:
        iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        Icon = FMDI.Icon

        'POSICIONA O FORM NA TELA
        Top = 600
        Left = 2000

        ' Incremented here and decremented in Form_Unload, so the counter reflects this form being
        ' open.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000000")

        txArqMov.Text = ""

        '--- Abre as classes de persistencia para importacao

        With oImpPart
            ' Both persistence objects must share the session's connection and database type
            ' before cmdProcessa_Click uses them.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oMovTrn
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        ' Aligns Frame1 and the person-type options with the checkbox's starting value.
        chkMatricula_Click()
        oModObj.CR_sCarregaTpPess(cbTpPess, 2)
        ' By default the person type is read from each line, not from the combo.
        opTpPessOrigem(0).Value = True

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub

    Private Sub opTpPessOrigem_Click(ByRef Index As Short)
        If Index = 0 Then
            ' The combo is usable only with option 1, whose type replaces the one in the file.
            cbTpPess.Enabled = False
        Else
            cbTpPess.Enabled = True
        End If
    End Sub

    Private Sub txArqMov_Change() Handles txArqMov.Change
        If txArqMov.Text = "" Then
            ' Only an empty text disables processing; a new path does not enable it here.
            cmdProcessa.Enabled = False
        End If
    End Sub

End Class
