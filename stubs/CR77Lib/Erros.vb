' Replaces the maker's error and message handling (CR77Lib.oErr, CRErro80): shows the program's
' numbered messages and its errors, and returns the answer the callers test. The texts of the
' numbered messages are written here from what the calling screens do at each point.
Imports VBLibrary.VB6Methods
Imports MsgStyle = Microsoft.VisualBasic.MsgBoxStyle

Namespace CR77Lib
    Public Class CR_Erros
        ''' <summary>Shows an error with Abort, Retry and Ignore; callers resume on Ignore (5) and
        ''' retry on Retry (4).</summary>
        Public Function CR_TrataErros(ByVal CodErro As Integer, ByVal Descricao As String, Optional ByVal Icone As Integer = 0, Optional ByVal Onde As String = "") As MsgBoxResult
            Return Mostra(CodErro, Descricao, Icone, Onde, MsgStyle.AbortRetryIgnore)
        End Function

        ''' <summary>Shows an error: with CR_TrataErr_Continue only informs (OK), otherwise offers
        ''' Retry and Cancel and returns the answer.</summary>
        Public Function CR_ExibeErros(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Icone As Integer, ByVal Onde As String, Optional ByVal Modo As Integer = CR_TrataErr.CR_TrataErr_Exit) As MsgBoxResult
            Return Mostra(CodErro, Descricao, Icone, Onde, If(Modo = CR_TrataErr.CR_TrataErr_Continue, MsgStyle.OkOnly, MsgStyle.RetryCancel))
        End Function

        ''' <summary>Shows numbered message MsgBoxMsgNumber with the buttons and icon of MsgBoxStyle
        ''' and returns the answer.</summary>
        Public Function CR_Msg(ByVal MsgBoxMsgNumber As Integer, Optional ByVal MsgBoxStyle As Integer = 0, Optional ByVal sTitlePadrao As String = "") As MsgBoxResult
            Return MsgBox6(Texto(MsgBoxMsgNumber), CType(MsgBoxStyle, MsgStyle), If(sTitlePadrao = "", "Mensagem", sTitlePadrao))
        End Function

        Private Function Mostra(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Icone As Integer, ByVal Onde As String, ByVal Botoes As MsgStyle) As MsgBoxResult
            Dim msg = If(Descricao = "", Texto(CodErro, ""), Descricao)
            Dim icon = Icone And &H70
            If icon = 0 Then icon = MsgStyle.Critical
            Return MsgBox6("Erro " & CodErro & ": " & msg & vbCrLf & "Local: " & Onde, Botoes Or CType(icon, MsgStyle), "Erro")
        End Function

        ''' <summary>The text of a numbered message; an unknown number gives padrao, by default a
        ''' text naming the number.</summary>
        Friend Function Texto(ByVal numero As Integer, Optional ByVal padrao As String = Nothing) As String
            Select Case numero
                Case 1 : Return "Há alterações que ainda não foram salvas. Deseja voltar à tela para concluí-las?"
                Case 12 : Return "Confirma a exclusão do registro selecionado?"
                Case 13 : Return "Informe o código."
                Case 14 : Return "Informe a denominação."
                Case 15 : Return "Registro já cadastrado."
                Case 22 : Return "Data inválida."
                Case 24 : Return "Conteúdo inválido ou não informado."
                Case 45 : Return "Registro não cadastrado."
                Case 128 : Return "Matrícula não encontrada."
                Case 134 : Return "Não há filiais carregadas para a empresa."
                Case 149 : Return "Nenhuma filial cadastrada para a empresa."
                Case 152 : Return "Informe a questão."
                Case 168 : Return "Informe um valor numérico."
                Case 190 : Return "Informe a matrícula."
                Case 238 : Return "A data final é anterior à data inicial."
                Case 311 : Return "Lotação não cadastrada."
                Case 313 : Return "Pessoa não encontrada."
                Case 340, 446 : Return "Informe o código do cargo."
                Case 394 : Return "Escolha o relatório ou documento."
                Case 400 : Return "Informe o código da disciplina."
                Case 401 : Return "Informe a descrição."
                Case 403 : Return "Informe o código do recurso."
                Case 404 : Return "Informe a descrição do recurso."
                Case 405 : Return "Informe o local."
                Case 406 : Return "Informe a denominação do local."
                Case 407 : Return "Informe o curso."
                Case 410 : Return "Informe a quantidade."
                Case 411 : Return "A quantidade é maior que a disponível."
                Case 420 : Return "Confirma a apuração automática dos custos do evento?"
                Case 424 : Return "Informe o código do evento."
                Case 425 : Return "Informe o título do evento."
                Case 427 : Return "Informe a nota mínima e a nota máxima."
                Case 428 : Return "Marque ao menos um campo para a pesquisa."
                Case 429 : Return "Informe o texto a pesquisar."
                Case 435 : Return "Informe o código da identificação."
                Case 436 : Return "Os atributos e fatores atuais serão substituídos pelos da ficha copiada. Confirma?"
                Case 437 : Return "Os atributos e fatores da ficha serão apagados. Confirma?"
                Case 438 : Return "Ligação E/OU inválida entre os atributos."
                Case 439 : Return "A última linha não pode terminar com uma ligação E/OU."
                Case 440, 441 : Return "Ligação E/OU inválida entre os fatores."
                Case 442 : Return "Os parênteses não estão balanceados."
                Case 450 : Return "Informe o código da lotação."
                Case 453 : Return "A ligação OU deve estar entre parênteses."
                Case 461 : Return "Usuário sem privilégio para executar este processo."
                Case 485 : Return "Aplicar estes dados a todos os participantes do evento?"
                Case 487 : Return "Tipo de questão inválido."
                Case 488 : Return "Número de questão fora da faixa."
                Case 489 : Return "Curso já cadastrado como pré-requisito."
                Case 490 : Return "Informe o plano de capacitação."
                Case 491 : Return "Informe a denominação do plano."
                Case 493 : Return "Nenhuma ficha encontrada no período."
                Case 495 : Return "O participante não atende aos pré-requisitos do curso. Continua assim mesmo?"
                Case 498 : Return "Informe a habilidade."
                Case 512 : Return "Informe um número de ordem válido."
                Case 531 : Return "Versão ou revisão fora da faixa permitida."
                Case 542 : Return "O título N/R é reservado."
                Case 544 : Return "O plano está encerrado e o colaborador não tem itens nele."
                Case 577 : Return "Escolha uma filial."
                Case 816 : Return "Escolha ao menos uma empresa."
                Case 1002 : Return "A conexão com o banco de dados não foi informada."
                Case 1019 : Return "Erro na tradução do comando SQL."
                Case 1020 : Return "A classe do banco de dados não foi informada."
                Case 1024 : Return "O registro não foi lido antes da gravação."
                Case Else : Return If(padrao, "Mensagem " & numero & ".")
            End Select
        End Function
    End Class
End Namespace

Namespace CRErro80
    ''' <summary>Severity of an error (the icon it is shown with).</summary>
    Public Enum crSeveridade
        crseCritical = 16
        crseWarning = 48
    End Enum

    ''' <summary>Answers of CR_TrataErros.</summary>
    Public Enum crRetorno
        ''' <summary>Ignore: go on with the next statement.</summary>
        crreOtherParam = 5
    End Enum
End Namespace
