Option Strict Off
Option Explicit On
'Tipos e constantes compartilhados pelas telas de Treinamento (ver T_TRN)

''' <summary>
''' Course and event data read by T_fBuscaDadosEvento. The dates stay DBNull when the event has no
''' scheduled days.
''' </summary>
Structure TD_RegCurso
    Dim CodCurso As String
    Dim CodEvento As String
    Dim Denom As String
    Dim CodArea As String
    Dim Entidade As String
    Dim Cidade As String
    Dim Estado As String
    Dim Pais As String
    Dim dtInicio As Object
    Dim dtFim As Object
    Dim CargaHoraria As Double
End Structure

''' <summary>
''' The user's individual privilege for each screen, as read by T_fVerificaAcesso.
''' </summary>
Structure TD_Privilegio
    Dim CadCurso As String
    Dim CadDiscip As String
    Dim CadInstrut As String
    Dim CadConceito As String
    Dim CadRecurso As String
    Dim CadLocais As String
    Dim CadContas As String
    Dim CadHabilidade As String
    Dim TrPlanoCap As String
    Dim TrAgenda As String
    Dim TrPartic As String
    Dim TrSelec As String
    Dim TrPorCargo As String
    Dim TrImpProc As String
    Dim TrVisTrein As String
    Dim AvalDesemp As String
    Dim AvalReacQst As String
    Dim AvalReacTabInd As String
    Dim AvalEficQst As String
    Dim AvalEficTabInd As String
    Dim BibAcervo As String
    Dim BibEditor As String
End Structure

''' <summary>
''' One security item (ItemID of the module) and the privilege read for it.
''' </summary>
Structure TD_Recurso
    Dim CodRecurso As String
    Dim Privilegio As String
End Structure

''' <summary>
''' The plan being updated and the participant being processed by f77PlanoCapAtualiza.
''' </summary>
Structure TD_UptPlanoCap
    Dim CodPlano As String
    Dim DenomPlano As String
    Dim VERSAO As Short
    Dim Revisão As Short
    Dim DataInicio As String
    Dim DataFinal As String
    Dim DataFechamento As String
    Dim ModoAtualizacao As Short
    Dim Curso As String
    Dim CodEvento As String
    Dim DenomEvento As String
    Dim CHCurso As Double
    Dim CustoIndiv As Double
    Dim Matricula As Integer
    Dim CodPessoa As Integer
    Dim CodLotacao As String
    Dim NomeLotacao As String
    ''' <summary>
    ''' Answer of fPlanoCapErro: 0 continues with the next participant, 1 stops the update.
    ''' </summary>
    Dim Status As Short
    Dim MsgErro As String
End Structure

''' <summary>
''' Module options loaded by T_sCarregaOpcoes.
''' </summary>
Structure TD_OpcaoModulo
    Dim SitDefaultEvento As Short
    Dim CursoPorDisciplina As Boolean
    Dim DiasVctoCurso As Short
    Dim PermInscrEvtAndam As Short
    ''' <summary>
    ''' 0 allocates instructors to the whole event, 1 to each discipline.
    ''' </summary>
    Dim AlocaInstrEvento As Short
End Structure

''' <summary>
''' One question of the evaluation form being answered.
''' </summary>
Structure TD_Questao
    Dim CdQst As Short
    Dim TpQst As Short
    Dim TpResp As Short
    Dim Cols As Short
End Structure

''' <summary>
''' One row of the tabulation tree: Ender is -1 for a header row, or the index of its header.
''' </summary>
Structure TD_Tabulacao
    Dim CdQst As Short
    Dim TpQst As Short
    Dim TipoResposta As Short
    Dim Cols As Short
    Dim ColResp As Short
    Dim TotResp As Short
    Dim Ender As Short
End Structure

''' <summary>
''' One answer column of a tabulated question: its title, answer count and percentage.
''' </summary>
Structure TD_TabRespostas
    Dim NroCol As Short
    Dim Titulo As String
    Dim FrqResp As Short
    Dim Percent As Single
End Structure

Structure TD_ParamPessoa
    Dim lCodPess As Integer
End Structure

''' <summary>
''' One skill/knowledge of the course; NoPlano marks it as found in the person's plan.
''' </summary>
Structure TD_HCCurso
    Dim Codigo As String
    Dim CodGrupoFator As String
    Dim NroGrau As Short
    Dim NoPlano As Boolean
End Structure

''' <summary>
''' One factor and degree required by a position, copied into a selection.
''' </summary>
Structure TD_FatorCargo
    Dim CdEmp As String
    Dim CdId As String
    Dim CdGrpFt As String
    Dim CdFt As String
    Dim CdGrau As String
End Structure

'INDICES DOS MENUS DE MDITrein (os separadores também ocupam um índice)
Enum ConstOpTrnCadastro
    CadCurso = 0
    CadDiscip = 1
    CadInstrut = 2
    CadConcTRN = 4
    CadRecurTRN = 6
    CadLocTRN = 7
    CadFatGrausTRN = 9
    CadContas = 11
    CadHabTRN = 13
    CadFornec = 14
End Enum

Enum ConstOpTrnTreinam
    PlanoCap = 0
    Agenda = 2
    Partic = 3
    Hist = 4
    GeraSelecao = 6
    TrnPorCargo = 8
    TrnOnLine = 10 'Importação Treinamentos
End Enum

Enum ImportaOpc
    ImpProcOn = 0
    VisualizaRem = 1
End Enum

Enum ConstOpTrnAvaliacao
    AvaliaDesemp = 0
    AvaliaReac = 2
    AvaliaEfic = 4
End Enum

''' <summary>
''' The question privilege turns off the four question items (0 Tipos, 1 Grupos, 2 Questões, 4
''' Ficha); the tabulation privileges turn off 6 and 7.
''' </summary>
Enum ConstOpTrnAvalReac
    CadQst = 2
    AvlRemot = 0
    AvlPres = 1
    ExibNota = 4
    TabInd = 6
    TabRes = 7
End Enum

''' <summary>
''' Same items as ConstOpTrnAvalReac, plus 6 Emissão da Ficha; the tabulations are 8 and 9.
''' </summary>
Enum ConstOpTrnAvalEfic
    CadQstEfi = 2
    AvlRemotEfi = 0
    AvalEfic = 1
    ExibNotaEfi = 4
    ImportaEfic = 6
    TabInd = 8
    TabRes = 9
End Enum

Enum BibliotecaOpc
    BiblioOpc = 0
    EditorBib = 1
End Enum

Enum ConstOpTrnRel
    RelTrnOnline = 0
    RelTrnResumo = 1
    AppEstimRH = 2
    FormularAVal = 3
    RelExtratoPart = 4
    RelRecurso = 5
    RelConclusao = 6
    RelCurArea = 7
    RelPartAlfa = 8
    RelEspecifico = 12
End Enum

'Filtros do relatório de colaboradores treinados (f76RelatColabNaoTreinadosDP)
Enum hTipoItem
    h1AreasConhec = 1
    h2GruposCurso = 2
    h3Locais = 3
    h4CentrosCusto = 4
    h5Instrutores = 5
    h6Tipo = 6
    h7FormasTreinamento = 7
    h8Fornecedores = 8
    h9AgTreinamentos = 9
End Enum

'Retorno das classes de dados: 0 sem erro, 1 sem dados (ou fim da lista), 2 erro
Enum eRetorno
    BDSemErro = 0
    BDSemDados = 1
    BDErro = 2
End Enum

Enum eModoManut
    eModoInclusao = 1
    eModoAlteracao = 2
End Enum

'I_PERFIL.P_prfModoEdicao: 0 edita o fator existente, 1 inclui
Enum ModoEdicao
    ModoExibe = 0
    ModoEdita = 1
End Enum

'Situação da solicitação: 0 Aberta, 1 Realizada, 2 Cancelada; 3 lista todas
Enum crStatus
    cr3Todos = 3
End Enum

'Origem da solicitação de treinamento, como gravada em TRN_SOLIC_TREIN (0 quando não informada)
Enum crOrigemSolicitacao
    cr0NaoInformada = 0
End Enum
