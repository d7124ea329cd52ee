-- The program's tables (MariaDB, started with lower_case_table_names=1: the code spells table names
-- in mixed case). Every table and column the program's own code names in its SQL, in the fields it
-- reads and in its report selection formulas. Types follow how the code uses each column: a value
-- the code quotes is VARCHAR (TEXT for free text), one it writes unquoted is INT or DOUBLE, one it
-- writes through oLib.CR_FormatData is DATETIME. Primary keys are the columns a class's existence
-- check looks a row up by before it inserts. Loaded by db/server.sh before db/schema_*.sql and
-- db/seed.sql.

-- Training module.
CREATE TABLE TRN_ATRIBUTO (
  atrCodAtributo INT,
  atrDenominacao VARCHAR(255),
  atrTipoAtributo INT
);
CREATE TABLE TRN_AVALEFIC_FICHADET (
  efdCodFicha VARCHAR(50) NOT NULL,
  efdCodQuestao INT NOT NULL,
  efdOrdemQuestao INT,
  PRIMARY KEY (efdCodFicha, efdCodQuestao)
);
CREATE TABLE TRN_AVALEFIC_FICHAHDR (
  efhCodFicha VARCHAR(50) NOT NULL,
  efhDenominacao VARCHAR(255),
  efhHabilitado INT,
  PRIMARY KEY (efhCodFicha)
);
CREATE TABLE TRN_AVALEFIC_INDIV (
  einCodEmpresa VARCHAR(50) NOT NULL,
  einCodPessoa INT NOT NULL,
  einCodEmpCurso VARCHAR(50) NOT NULL,
  einCodCurso VARCHAR(50) NOT NULL,
  einCodEvento VARCHAR(50) NOT NULL,
  einCodFicha VARCHAR(50) NOT NULL,
  einNroFicha INT NOT NULL,
  einCodQuestao INT NOT NULL,
  einColunaResposta INT,
  einTextoResposta1 TEXT,
  einTextoResposta2 TEXT,
  einTextoResposta3 TEXT,
  einTextoResposta4 TEXT,
  einTextoResposta5 TEXT,
  einTextoResposta6 TEXT,
  PRIMARY KEY (einCodEmpresa, einCodPessoa, einCodEmpCurso, einCodCurso, einCodEvento, einCodFicha, einNroFicha, einCodQuestao)
);
CREATE TABLE TRN_AVALEFIC_QUESTAO (
  eqsCodQuestao INT NOT NULL,
  eqsTipoQuestao INT,
  eqsTexto TEXT,
  eqsCodGrupo VARCHAR(50),
  eqsTexto1 TEXT,
  PRIMARY KEY (eqsCodQuestao)
);
CREATE TABLE TRN_AVALEFIC_TABIMP (
  etiNroEstacao INT,
  etiCodEmpresa VARCHAR(50),
  etiCodRelatorio VARCHAR(50),
  etiTipoQuebraRelatorio INT,
  etiTipoQuebraLotacao INT,
  etiNroFilial INT,
  etiCodLotacao VARCHAR(50),
  etiCodPessoa INT,
  etiCompetencia INT,
  etiTipo INT,
  etiNroQuestao INT,
  etiNroColunaResp INT,
  etiCodQuestao INT,
  etiTituloColuna VARCHAR(255),
  etiFreqResposta INT,
  etiPercentual DOUBLE,
  etiTotalRespostas INT,
  etiTextoResposta1 TEXT,
  etiTextoResposta2 TEXT,
  etiTextoResposta3 TEXT,
  etiTextoResposta4 TEXT,
  etiTextoResposta5 TEXT,
  etiTextoResposta6 TEXT,
  etiNroOrdem INT
);
CREATE TABLE TRN_AVALEFIC_TPQUESTAO (
  etqTipoQuestao INT NOT NULL,
  etqDenominacao VARCHAR(255),
  etqTipoResposta INT,
  etqNroColunas INT,
  PRIMARY KEY (etqTipoQuestao)
);
CREATE TABLE TRN_AVALREACAO_COMENTARIO (
  arcCodEmpresa VARCHAR(50) NOT NULL,
  arcCodCurso VARCHAR(50) NOT NULL,
  arcCodEvento VARCHAR(50) NOT NULL,
  arcCodFicha VARCHAR(50) NOT NULL,
  arcNroComentario INT NOT NULL,
  arcComentario TEXT,
  PRIMARY KEY (arcCodEmpresa, arcCodCurso, arcCodEvento, arcCodFicha, arcNroComentario)
);
CREATE TABLE TRN_AVALREACAO_FICHADET (
  fadCodFicha VARCHAR(50) NOT NULL,
  fadCodQuestao INT NOT NULL,
  fadOrdemQuestao INT,
  PRIMARY KEY (fadCodFicha, fadCodQuestao)
);
CREATE TABLE TRN_AVALREACAO_FICHAHDR (
  fahCodFicha VARCHAR(50) NOT NULL,
  fahDenominacao VARCHAR(255),
  PRIMARY KEY (fahCodFicha)
);
CREATE TABLE TRN_AVALREACAO_INDIV (
  ariCodEmpresa VARCHAR(50) NOT NULL,
  ariCodCurso VARCHAR(50) NOT NULL,
  ariCodEvento VARCHAR(50) NOT NULL,
  ariCodFicha VARCHAR(50) NOT NULL,
  ariNroFicha INT NOT NULL,
  ariCodQuestao INT NOT NULL,
  ariColunaResposta INT,
  ariTextoResposta TEXT,
  PRIMARY KEY (ariCodEmpresa, ariCodCurso, ariCodEvento, ariCodFicha, ariNroFicha, ariCodQuestao)
);
CREATE TABLE TRN_AVALREACAO_QUESTAO (
  qarCodQuestao INT NOT NULL,
  qarTipoQuestao INT,
  qarTexto TEXT,
  qarCodGrupo VARCHAR(50),
  qarTexto1 TEXT,
  PRIMARY KEY (qarCodQuestao)
);
CREATE TABLE TRN_AVALREACAO_TABIMP (
  atiTipo INT,
  atiNroQuestao INT,
  atiNroColunaResp INT,
  atiCodQuestao INT,
  atiTituloColuna VARCHAR(255),
  atiFreqResposta INT,
  atiPercentual DOUBLE,
  atiTotalRespostas INT,
  atiTextoResposta TEXT,
  atiNroOrdem INT
);
CREATE TABLE TRN_AVALREACAO_TPQUESTAO (
  atqTipoQuestao INT NOT NULL,
  atqDenominacao VARCHAR(255),
  atqTipoResposta INT,
  atqNroColunas INT,
  PRIMARY KEY (atqTipoQuestao)
);
CREATE TABLE TRN_AVAL_DESEMP (
  avdCodPessoa INT NOT NULL,
  avdDataAvaliacao DATETIME NOT NULL,
  avdCodConceito VARCHAR(50),
  avdCategoria INT,
  avdObservacao TEXT,
  PRIMARY KEY (avdCodPessoa, avdDataAvaliacao)
);
CREATE TABLE TRN_BIB_ACERVO (
  bibCodObra INT NOT NULL,
  bibCodClassificacao VARCHAR(50),
  bibTitulo VARCHAR(255),
  bibSubTitulo VARCHAR(255),
  bibAutores VARCHAR(255),
  bibCodEditor VARCHAR(50),
  bibLocal VARCHAR(255),
  bibDataPublicacao VARCHAR(255),
  bibComplemento VARCHAR(255),
  bibNroExemplares INT,
  PRIMARY KEY (bibCodObra)
);
CREATE TABLE TRN_BIB_EDITOR (
  edtCodEditor VARCHAR(50) NOT NULL,
  edtNome VARCHAR(255),
  edtEndereco VARCHAR(255),
  PRIMARY KEY (edtCodEditor)
);
CREATE TABLE TRN_CARGO_CURSO (
  tccCodEmpresa VARCHAR(50) NOT NULL,
  tccCodCargo VARCHAR(50) NOT NULL,
  tccCodEmpCurso VARCHAR(50) NOT NULL,
  tccCodCurso VARCHAR(50) NOT NULL,
  PRIMARY KEY (tccCodEmpresa, tccCodCargo, tccCodEmpCurso, tccCodCurso)
);
CREATE TABLE TRN_CARGO_HABILIDADE (
  tchCodEmpresa VARCHAR(50) NOT NULL,
  tchCodCargo VARCHAR(50) NOT NULL,
  tchCodHabilConhecimento VARCHAR(50) NOT NULL,
  tchOrigem INT,
  PRIMARY KEY (tchCodEmpresa, tchCodCargo, tchCodHabilConhecimento)
);
CREATE TABLE TRN_CONCEITO (
  conCodConceito VARCHAR(50) NOT NULL,
  conCategoria INT,
  conDenominacao VARCHAR(255),
  conIntervaloNotas VARCHAR(255),
  conNotaMinima DOUBLE,
  conNotaMaxima DOUBLE,
  PRIMARY KEY (conCodConceito)
);
CREATE TABLE TRN_CONTA_TREINAMENTO (
  tctNroLancamento INT NOT NULL,
  tctDescricao TEXT,
  tctTipoLancamento INT,
  tctContaContabil VARCHAR(255),
  PRIMARY KEY (tctNroLancamento)
);
CREATE TABLE TRN_CURSO (
  crsCodEmpresa VARCHAR(50) NOT NULL,
  crsCodCurso VARCHAR(50) NOT NULL,
  crsTituloCurso VARCHAR(255),
  crsCategoria VARCHAR(255),
  crsArea VARCHAR(255),
  crsInterno INT,
  crsDescricao TEXT,
  crsCargaHoraria DOUBLE,
  crsNumeroVagas INT,
  crsTipoEstrutura INT,
  crsDescricao1 TEXT,
  crsDescricao2 TEXT,
  crsDescricao3 TEXT,
  crsFormaTreinamento VARCHAR(255),
  crsMetodoTreinamento VARCHAR(255),
  crsTipoTreinamento VARCHAR(255),
  crsObservacao1 TEXT,
  crsObservacao2 TEXT,
  crsObservacao3 TEXT,
  crsObservacao4 TEXT,
  crsExigido INT,
  crsTreinamento INT,
  crsDescricao4 TEXT,
  crsDescricao5 TEXT,
  crsDescricao6 TEXT,
  crsDescricao7 TEXT,
  crsDescricao8 TEXT,
  crsDescricao9 TEXT,
  crsDescricao10 TEXT,
  crsDescricao11 TEXT,
  crsHabilitado INT,
  crsPublicoAlvo VARCHAR(255),
  crsCriterioAprov VARCHAR(255),
  crsPeriodicidadeVencimento INT,
  crsCodTreiCap VARCHAR(50),
  crsModTreiCap INT,
  crsTpTreiCap INT,
  PRIMARY KEY (crsCodEmpresa, crsCodCurso)
);
CREATE TABLE TRN_CURSO_DISCIP (
  tcdCodEmpresa VARCHAR(50) NOT NULL,
  tcdCodCurso VARCHAR(50) NOT NULL,
  tcdCodDisciplina VARCHAR(50) NOT NULL,
  PRIMARY KEY (tcdCodEmpresa, tcdCodCurso, tcdCodDisciplina)
);
CREATE TABLE TRN_CURSO_EXTERNO (
  creCodEmpresa VARCHAR(50) NOT NULL,
  creCodCurso VARCHAR(50) NOT NULL,
  creCodPrestador VARCHAR(50),
  creCodCursoExterno VARCHAR(50),
  PRIMARY KEY (creCodEmpresa, creCodCurso)
);
CREATE TABLE TRN_CURSO_GRUPO (
  CodCursoGrupo VARCHAR(50) NOT NULL,
  CodEmpresa VARCHAR(50) NOT NULL,
  Denominacao VARCHAR(255),
  PRIMARY KEY (CodEmpresa, CodCursoGrupo)
);
CREATE TABLE TRN_CURSO_GRUPO_VINC (
  CodEmpresa VARCHAR(50) NOT NULL,
  CodCursoGrupo VARCHAR(50) NOT NULL,
  CodCurso VARCHAR(50) NOT NULL,
  PRIMARY KEY (CodEmpresa, CodCursoGrupo, CodCurso)
);
CREATE TABLE TRN_CURSO_HABILIDADE (
  chcCodEmpresa VARCHAR(50) NOT NULL,
  chcCodCurso VARCHAR(50) NOT NULL,
  chcCodHabilidade VARCHAR(50) NOT NULL,
  chcNroGrau INT,
  PRIMARY KEY (chcCodEmpresa, chcCodCurso, chcCodHabilidade)
);
CREATE TABLE TRN_CURSO_PREREQ (
  cprCodEmpresa VARCHAR(50) NOT NULL,
  cprCodCurso VARCHAR(50) NOT NULL,
  cprOrdem INT NOT NULL,
  cprCodCursoRequerido VARCHAR(50) NOT NULL,
  cprCodCursoAlternativo VARCHAR(50) NOT NULL,
  PRIMARY KEY (cprCodEmpresa, cprCodCurso, cprOrdem, cprCodCursoRequerido, cprCodCursoAlternativo)
);
CREATE TABLE TRN_CURSO_PROGRAMA (
  cpgCodEmpresa VARCHAR(50) NOT NULL,
  cpgCodCurso VARCHAR(50) NOT NULL,
  cpgNroLinha INT NOT NULL,
  cpgTextoLinha1 TEXT,
  cpgTextoLinha2 TEXT,
  cpgTextoLinha3 TEXT,
  PRIMARY KEY (cpgCodEmpresa, cpgCodCurso, cpgNroLinha)
);
CREATE TABLE TRN_CUSTO_EVENTO (
  tceCodEmpresa VARCHAR(50) NOT NULL,
  tceCodCurso VARCHAR(50) NOT NULL,
  tceCodEvento VARCHAR(50) NOT NULL,
  tceNroLancamento INT NOT NULL,
  tceTipoLancamento VARCHAR(255),
  tceDataLancamento DATETIME,
  tceDescricao TEXT,
  tceValor DOUBLE,
  PRIMARY KEY (tceCodEmpresa, tceCodCurso, tceCodEvento, tceNroLancamento)
);
CREATE TABLE TRN_DADO_LOCAL (
  tdlCodLocal VARCHAR(50) NOT NULL,
  tdlProprietario VARCHAR(255),
  tdlEndRua VARCHAR(255),
  tdlEndNumero VARCHAR(255),
  tdlEndComplem VARCHAR(255),
  tdlEndBairro VARCHAR(255),
  tdlEndMunicipio VARCHAR(255),
  tdlEndEstado VARCHAR(255),
  tdlEndCEP VARCHAR(255),
  tdlTelefone VARCHAR(255),
  tdlFax VARCHAR(255),
  PRIMARY KEY (tdlCodLocal)
);
CREATE TABLE TRN_DIAGNOSTICO (
  dgnCodEmpresa VARCHAR(50) NOT NULL,
  dgnNroDiagnostico VARCHAR(50) NOT NULL,
  dgnDataDiagnostico DATETIME,
  dgnDescricao TEXT,
  dgnResponsavel VARCHAR(255),
  PRIMARY KEY (dgnCodEmpresa, dgnNroDiagnostico)
);
CREATE TABLE TRN_DISCIPLINA (
  dcpCodEmpresa VARCHAR(50) NOT NULL,
  dcpCodDisciplina VARCHAR(50) NOT NULL,
  dcpTitulo VARCHAR(255),
  dcpCargaHoraria DOUBLE,
  dcpConteudo TEXT,
  dcpConteudo1 TEXT,
  dcpConteudo2 TEXT,
  dcpConteudo3 TEXT,
  dcpConteudo4 TEXT,
  dcpConteudo5 TEXT,
  PRIMARY KEY (dcpCodEmpresa, dcpCodDisciplina)
);
CREATE TABLE TRN_DISC_INSTRUTOR (
  tidCodEmpresa VARCHAR(50) NOT NULL,
  tidCodDisciplina VARCHAR(50) NOT NULL,
  tidCodInstrutor VARCHAR(50) NOT NULL,
  PRIMARY KEY (tidCodEmpresa, tidCodDisciplina, tidCodInstrutor)
);
CREATE TABLE TRN_EVENTO (
  eveCodEmpresa VARCHAR(50) NOT NULL,
  eveCodCurso VARCHAR(50) NOT NULL,
  eveCodEvento VARCHAR(50) NOT NULL,
  eveCodLocal VARCHAR(50),
  eveTituloEvento VARCHAR(255),
  eveNumeroVagas INT,
  eveEscopo INT,
  eveCustoEstimado DOUBLE,
  eveResponsavel VARCHAR(255),
  eveSituacao INT,
  eveCidade VARCHAR(255),
  eveEstado VARCHAR(255),
  evePais VARCHAR(255),
  eveCodFicha VARCHAR(50),
  eveRevisao INT,
  eveValorEvento DOUBLE,
  eveDataInicio DATETIME,
  eveDataTermino DATETIME,
  eveDataVencimento DATETIME,
  eveDuracaoEvento VARCHAR(255),
  eveHoraInicio VARCHAR(255),
  eveNroParticip INT,
  eveRateioIndiv DOUBLE,
  PRIMARY KEY (eveCodEmpresa, eveCodCurso, eveCodEvento)
);
CREATE TABLE TRN_EVENTO_DATA (
  edtCodEmpresa VARCHAR(50) NOT NULL,
  edtCodCurso VARCHAR(50) NOT NULL,
  edtCodEvento VARCHAR(50) NOT NULL,
  edtData DATETIME NOT NULL,
  edtHoraInicioManha VARCHAR(255),
  edtHoraTerminoManha VARCHAR(255),
  edtHoraInicioTarde VARCHAR(255),
  edtHoraTerminoTarde VARCHAR(255),
  edtTipoDeData INT,
  PRIMARY KEY (edtCodEmpresa, edtCodCurso, edtCodEvento, edtData)
);
CREATE TABLE TRN_EVENTO_INSTRUTOR (
  ievCodCurso VARCHAR(50) NOT NULL,
  ievCodDisciplina VARCHAR(50) NOT NULL,
  ievCodEmpresa VARCHAR(50) NOT NULL,
  ievCodEvento VARCHAR(50) NOT NULL,
  ievCodInstrutor VARCHAR(50) NOT NULL,
  PRIMARY KEY (ievCodEmpresa, ievCodCurso, ievCodEvento, ievCodDisciplina, ievCodInstrutor)
);
CREATE TABLE TRN_EVENTO_PARTICIP (
  evpCodEmpresa VARCHAR(50) NOT NULL,
  evpCodCurso VARCHAR(50) NOT NULL,
  evpCodEvento VARCHAR(50) NOT NULL,
  evpCodPessoa INT NOT NULL,
  evpSituacao INT,
  evpHabilitado INT,
  evpValorPago DOUBLE,
  evpConceito VARCHAR(255),
  evpDataImport DATETIME,
  PRIMARY KEY (evpCodEmpresa, evpCodCurso, evpCodEvento, evpCodPessoa)
);
CREATE TABLE TRN_EVENTO_RECURSO (
  ercCodEmpresa VARCHAR(50) NOT NULL,
  ercCodCurso VARCHAR(50) NOT NULL,
  ercCodEvento VARCHAR(50) NOT NULL,
  ercCodRecurso VARCHAR(50) NOT NULL,
  ercQuantidade DOUBLE,
  ercFatorUtilizacao DOUBLE,
  PRIMARY KEY (ercCodEmpresa, ercCodCurso, ercCodEvento, ercCodRecurso)
);
CREATE TABLE TRN_FATOR_DIAGN (
  fdgCodEmpresa VARCHAR(50),
  fdgNroDiagnostico VARCHAR(255)
);
CREATE TABLE TRN_FORNECEDOR (
  frnCodEmpresa VARCHAR(50) NOT NULL,
  frnCodPrestador VARCHAR(50) NOT NULL,
  frnRazaoSocial VARCHAR(255),
  frnCGCCompleto VARCHAR(255),
  frnInscrEstadual VARCHAR(255),
  frnInscrMunicipal VARCHAR(255),
  frnEndRua VARCHAR(255),
  frnEndNumero VARCHAR(255),
  frnEndComplem VARCHAR(255),
  frnEndBairro VARCHAR(255),
  frnEndCidade VARCHAR(255),
  frnEndEstado VARCHAR(255),
  frnEndCEP VARCHAR(255),
  frnTelefone VARCHAR(255),
  frnFax VARCHAR(255),
  frnHabilitado INT,
  PRIMARY KEY (frnCodEmpresa, frnCodPrestador)
);
CREATE TABLE TRN_FORNECEDOR_PORTFOLIO (
  prtCodEmpresa VARCHAR(50) NOT NULL,
  prtCodPrestador VARCHAR(50) NOT NULL,
  prtCodCurso VARCHAR(50) NOT NULL,
  prtTituloCurso VARCHAR(255),
  prtCargaHoraria DOUBLE,
  prtDescricao TEXT,
  prtDescricao1 TEXT,
  prtDescricao2 TEXT,
  prtDescricao3 TEXT,
  prtDescricao4 TEXT,
  prtDescricao5 TEXT,
  prtDescricao6 TEXT,
  prtDescricao7 TEXT,
  prtDescricao8 TEXT,
  prtDescricao9 TEXT,
  prtDescricao10 TEXT,
  prtDescricao11 TEXT,
  prtObservacao1 TEXT,
  prtObservacao2 TEXT,
  prtObservacao3 TEXT,
  prtObservacao4 TEXT,
  prtHabilitado INT,
  PRIMARY KEY (prtCodEmpresa, prtCodPrestador, prtCodCurso)
);
CREATE TABLE TRN_HIST_TREINAMENTO (
  htrCodPessoa INT NOT NULL,
  htrCodCurso VARCHAR(50) NOT NULL,
  htrCodEvento VARCHAR(50) NOT NULL,
  htrCodHabilConhecim VARCHAR(50) NOT NULL,
  htrCodLotacao VARCHAR(50) NOT NULL,
  htrCodEmpresa VARCHAR(50) NOT NULL,
  htrCodPlanoCapacitacao VARCHAR(50) NOT NULL,
  htrVersaoPlano INT NOT NULL,
  htrRevisaoPlano INT NOT NULL,
  htrCusto DOUBLE,
  htrCargaHoraria DOUBLE,
  htrCodPlanoOrigem VARCHAR(50),
  htrVerPlanoOrigem INT,
  htrRevPlanoOrigem INT,
  htrApropriacao INT,
  PRIMARY KEY (htrCodPessoa, htrCodCurso, htrCodEvento, htrCodHabilConhecim, htrCodLotacao, htrCodEmpresa, htrCodPlanoCapacitacao, htrVersaoPlano, htrRevisaoPlano)
);
-- Work copy of TRN_HIST_TREINAMENTO: filled by INSERT ... SELECT TRN_HIST_TREINAMENTO.*.
CREATE TABLE TRN_HIST_TREIN_TEMP LIKE TRN_HIST_TREINAMENTO;
CREATE TABLE TRN_IDENTIFICACAO (
  idtCodEmpresa VARCHAR(50) NOT NULL,
  idtCodIdent VARCHAR(50) NOT NULL,
  idtCodCurso VARCHAR(50),
  idtCodEvento VARCHAR(50),
  idtDescricao TEXT,
  idtDataIdent DATETIME,
  idtOrigem INT,
  PRIMARY KEY (idtCodEmpresa, idtCodIdent)
);
CREATE TABLE TRN_IDENT_ATR (
  idaCodEmpresa VARCHAR(50) NOT NULL,
  idaCodIdent VARCHAR(50) NOT NULL,
  idaNroSequencial INT NOT NULL,
  idaAbreParentese INT,
  idaCodAtributo INT,
  idaCondicao INT,
  idaValorAtributo VARCHAR(255),
  idaFechaParentese INT,
  idaLigacao INT,
  PRIMARY KEY (idaCodEmpresa, idaCodIdent, idaNroSequencial)
);
CREATE TABLE TRN_IDENT_FAT (
  idfCodEmpresa VARCHAR(50) NOT NULL,
  idfCodIdent VARCHAR(50) NOT NULL,
  idfCodGrupoFator VARCHAR(50) NOT NULL DEFAULT '',
  idfCodFator VARCHAR(50) NOT NULL,
  idfCodGrau INT NOT NULL,
  idfAbreParentese INT,
  idfFechaParentese INT,
  idfLigacao INT,
  PRIMARY KEY (idfCodEmpresa, idfCodIdent, idfCodGrupoFator, idfCodFator, idfCodGrau)
);
CREATE TABLE TRN_IMPORT_PARTICIP (
  ippCodEmpresa VARCHAR(50) NOT NULL,
  ippCodCurso VARCHAR(50) NOT NULL,
  ippCodEvento VARCHAR(50) NOT NULL,
  ippCodPessoa INT NOT NULL,
  ippSituacao INT,
  PRIMARY KEY (ippCodEmpresa, ippCodCurso, ippCodEvento, ippCodPessoa)
);
CREATE TABLE TRN_INSTRUTOR (
  itrCodEmpresa VARCHAR(50) NOT NULL,
  itrCodInstrutor VARCHAR(50) NOT NULL,
  itrNome VARCHAR(255),
  itrOrigem INT,
  itrValorHoraAula DOUBLE,
  itrCodEmpOrigem VARCHAR(50),
  itrNroFilialOrigem INT,
  itrTipoPessoa VARCHAR(50),
  itrCodPessoa INT,
  itrNroMatricula INT,
  itrConceito VARCHAR(50),
  itrEndEMail VARCHAR(255),
  itrEndInternet VARCHAR(255),
  itrCurriculoBreve VARCHAR(255),
  itrCurriculoBreve1 VARCHAR(255),
  itrCurriculoBreve2 VARCHAR(255),
  itrCurriculoBreve3 VARCHAR(255),
  itrCurriculoBreve4 VARCHAR(255),
  itrCurriculoBreve5 VARCHAR(255),
  itrFormProf VARCHAR(255),
  itrNacProf INT,
  PRIMARY KEY (itrCodEmpresa, itrCodInstrutor)
);
CREATE TABLE TRN_LOCAL (
  locCodLocal VARCHAR(50) NOT NULL,
  locDenominacao VARCHAR(255),
  locArea DOUBLE,
  locCapacidade INT,
  locCusto DOUBLE,
  locInterno INT,
  locObservacao TEXT,
  PRIMARY KEY (locCodLocal)
);
CREATE TABLE TRN_MOVIM_RECURSO (
  tmrCodEmpresa VARCHAR(50) NOT NULL,
  tmrCodRecurso VARCHAR(50) NOT NULL,
  tmrDataMovimento DATETIME NOT NULL,
  tmrTipoMovimento INT NOT NULL,
  tmrNroLancamento INT NOT NULL,
  tmrQuantidade DOUBLE,
  tmrPreco DOUBLE,
  tmrDocumento VARCHAR(255),
  tmrResponsavel VARCHAR(255),
  PRIMARY KEY (tmrCodEmpresa, tmrCodRecurso, tmrDataMovimento, tmrTipoMovimento, tmrNroLancamento)
);
CREATE TABLE TRN_MOVIM_TREINAM (
  mtrCodCurso VARCHAR(50),
  mtrCodEmpresa VARCHAR(50),
  mtrCodEvento VARCHAR(50),
  mtrNroFilial INT,
  mtrNroMatricula INT,
  mtrSituacao INT,
  mtrTipoPessoa VARCHAR(255)
);
CREATE TABLE TRN_PLANOCAP_ACOMP (
  pcaCodEmpresa VARCHAR(50) NOT NULL,
  pcaCodPlanoCapacitacao VARCHAR(50) NOT NULL,
  pcaVersao INT NOT NULL,
  pcaRevisao INT NOT NULL,
  pcaCodPessoa INT NOT NULL,
  pcaCodHabilConhecimento VARCHAR(50) NOT NULL,
  pcaCodCurso VARCHAR(50) NOT NULL,
  pcaCodEvento VARCHAR(50) NOT NULL,
  pcaRealizado INT,
  pcaCustoHabilidade DOUBLE,
  pcaFracaoCusto INT,
  PRIMARY KEY (pcaCodEmpresa, pcaCodPlanoCapacitacao, pcaVersao, pcaRevisao, pcaCodPessoa, pcaCodHabilConhecimento, pcaCodCurso, pcaCodEvento)
);
CREATE TABLE TRN_PLANOCAP_ACOMP_LOG (
  pclCodEmpresa VARCHAR(50) NOT NULL,
  pclCodCurso VARCHAR(50) NOT NULL,
  pclCodEvento VARCHAR(50) NOT NULL,
  pclCodPlanoCapacitacao VARCHAR(50) NOT NULL,
  pclVersao INT NOT NULL,
  pclRevisao INT NOT NULL,
  pclNroParticipantes INT,
  PRIMARY KEY (pclCodEmpresa, pclCodCurso, pclCodEvento, pclCodPlanoCapacitacao, pclVersao, pclRevisao)
);
CREATE TABLE TRN_PLANOCAP_DETALHE (
  pcdCodEmpresa VARCHAR(50) NOT NULL,
  pcdCodPlanoCapacitacao VARCHAR(50) NOT NULL,
  pcdVersao INT NOT NULL,
  pcdRevisao INT NOT NULL,
  pcdCodPessoa INT NOT NULL,
  pcdCodHabilConhecimento VARCHAR(50) NOT NULL,
  pcdRealizado INT,
  pcdCodLotacao VARCHAR(50),
  pcdPrioridade INT,
  PRIMARY KEY (pcdCodEmpresa, pcdCodPlanoCapacitacao, pcdVersao, pcdRevisao, pcdCodPessoa, pcdCodHabilConhecimento)
);
CREATE TABLE TRN_PLANOCAP_HEADER (
  capCodEmpresa VARCHAR(50) NOT NULL,
  capCodPlanoCapacitacao VARCHAR(50) NOT NULL,
  capVersao INT NOT NULL,
  capRevisao INT NOT NULL,
  capDenominacao VARCHAR(255),
  capInicioVigencia DATETIME,
  capFimVigencia DATETIME,
  capStatus INT,
  capOrcamentoAprovado DOUBLE,
  PRIMARY KEY (capCodEmpresa, capCodPlanoCapacitacao, capVersao, capRevisao)
);
CREATE TABLE TRN_PLANOCAP_HISTORICO (
  pchCodEmpresa VARCHAR(50) NOT NULL,
  pchCodPlanoCapacitacao VARCHAR(50) NOT NULL,
  pchVersao INT NOT NULL,
  pchRevisao INT NOT NULL,
  pchDataAlteracao DATETIME NOT NULL,
  pchHoraAlteracao VARCHAR(50) NOT NULL,
  pchHistorico TEXT,
  PRIMARY KEY (pchCodEmpresa, pchCodPlanoCapacitacao, pchVersao, pchRevisao, pchDataAlteracao, pchHoraAlteracao)
);
CREATE TABLE TRN_PLANOCAP_SUPLEMENTO (
  spcCodEmpresa VARCHAR(50) NOT NULL,
  spcCodPlanoCapacitacao VARCHAR(50) NOT NULL,
  spcVersao INT NOT NULL,
  spcRevisao INT NOT NULL,
  spcCodLotacao VARCHAR(50) NOT NULL,
  spcVersaoSuplementacao INT NOT NULL,
  spcValorSuplementar DOUBLE,
  PRIMARY KEY (spcCodEmpresa, spcCodPlanoCapacitacao, spcVersao, spcRevisao, spcCodLotacao, spcVersaoSuplementacao)
);
CREATE TABLE TRN_PLANOCAP_SUPLVERSAO (
  suhCodEmpresa VARCHAR(50) NOT NULL,
  suhCodPlanoCapacitacao VARCHAR(50) NOT NULL,
  suhVersaoPlano INT NOT NULL,
  suhRevisaoPlano INT NOT NULL,
  suhVersaoSuplementacao INT NOT NULL,
  suhStatus INT,
  PRIMARY KEY (suhCodEmpresa, suhCodPlanoCapacitacao, suhVersaoPlano, suhRevisaoPlano, suhVersaoSuplementacao)
);
CREATE TABLE TRN_PLANOCAP_VALORES (
  pcvCodEmpresa VARCHAR(50) NOT NULL,
  pcvCodPlanoCapacitacao VARCHAR(50) NOT NULL,
  pcvVersao INT NOT NULL,
  pcvRevisao INT NOT NULL,
  pcvCodHabilConhecimento VARCHAR(50) NOT NULL,
  pcvCargaHoraria INT,
  pcvValor DOUBLE,
  PRIMARY KEY (pcvCodEmpresa, pcvCodPlanoCapacitacao, pcvVersao, pcvRevisao, pcvCodHabilConhecimento)
);
CREATE TABLE TRN_PREREQ_ATR (
  praCodEmpresa VARCHAR(50) NOT NULL,
  praCodCurso VARCHAR(50) NOT NULL,
  praNroSequencial INT NOT NULL,
  praCodAtributo INT NOT NULL,
  praAbreParentese INT,
  praCondicao INT,
  praValorAtributo VARCHAR(255),
  praFechaParentese INT,
  praLigacao INT,
  PRIMARY KEY (praCodEmpresa, praCodCurso, praNroSequencial, praCodAtributo)
);
CREATE TABLE TRN_PREREQ_FAT (
  prfCodEmpresa VARCHAR(50) NOT NULL,
  prfCodCurso VARCHAR(50) NOT NULL,
  prfCodFator VARCHAR(50) NOT NULL,
  prfCodGrau INT NOT NULL,
  prfAbreParentese INT,
  prfFechaParentese INT,
  prfLigacao INT,
  PRIMARY KEY (prfCodEmpresa, prfCodCurso, prfCodFator, prfCodGrau)
);
CREATE TABLE TRN_QUESTAOAVAL_GRUPO (
  egrCodGrupo VARCHAR(50) NOT NULL,
  egrDenominacao VARCHAR(255),
  PRIMARY KEY (egrCodGrupo)
);
CREATE TABLE TRN_QUESTAO_GRUPO (
  qgrCodGrupo VARCHAR(50) NOT NULL,
  qgrDenominacao VARCHAR(255),
  PRIMARY KEY (qgrCodGrupo)
);
CREATE TABLE TRN_RECURSO (
  recCodEmpresa VARCHAR(50) NOT NULL,
  recCodRecurso VARCHAR(50) NOT NULL,
  recDescricao TEXT,
  recQtdExistente DOUBLE,
  recValorUnitario DOUBLE,
  recTipoRecurso VARCHAR(255),
  PRIMARY KEY (recCodEmpresa, recCodRecurso)
);
CREATE TABLE TRN_RESULT_PSQATR (
  setCodEmpPessoa VARCHAR(50),
  setCodEmpresa VARCHAR(50),
  setCodPessoa INT,
  setMatricula INT,
  setNomePessoa VARCHAR(255),
  setNroEstacao INT,
  setOrigAtr INT,
  setOrigFat INT
);
CREATE TABLE TRN_SOLIC_TREIN (
  CargaHoraria VARCHAR(255),
  CentrosCustosDescontados VARCHAR(255),
  CodEmpresa VARCHAR(50),
  CodPessoaAprov INT,
  CodPessoasSel1 VARCHAR(50),
  CodPessoasSel2 VARCHAR(50),
  CodPessoasSel3 VARCHAR(50),
  CodPessoasSel4 VARCHAR(50),
  CodSolicitante INT,
  CoffeBreak INT,
  DataAprov VARCHAR(255),
  DataEnvio VARCHAR(255),
  DatasTreinamento VARCHAR(255),
  HorarioRealizacao VARCHAR(255),
  Idioma VARCHAR(255),
  Justificativa1 TEXT,
  Justificativa2 TEXT,
  Justificativa3 TEXT,
  Justificativa4 TEXT,
  LocalTreinamento VARCHAR(255),
  NomeTreinamento VARCHAR(255),
  NroSolicitacao INT,
  Objetivo1 TEXT,
  Objetivo2 TEXT,
  Objetivo3 TEXT,
  Objetivo4 TEXT,
  ObservacaoAprov1 TEXT,
  ObservacaoAprov2 TEXT,
  ObservacaoAprov3 TEXT,
  ObservacaoAprov4 TEXT,
  OrigemSolicitacao VARCHAR(255),
  PrazoAval INT,
  ReservaSala INT,
  ResponsavelInstrutor VARCHAR(255),
  Status INT,
  TipoFichaAvalEfic INT,
  TipoMiniAudit INT,
  TipoOutro INT,
  TipoOutroDescricao TEXT,
  TipoPrazoAval INT,
  TipoProva INT,
  TipoResultIndicador INT,
  TipoSemNecessidade INT,
  ValorTreinamento DOUBLE
);
CREATE TABLE TRN_TPQUESTAOAVAL_TITCOL (
  etcTipoQuestao INT NOT NULL,
  etcNroOrdem INT NOT NULL,
  etcTituloColuna VARCHAR(255),
  PRIMARY KEY (etcTipoQuestao, etcNroOrdem)
);
CREATE TABLE TRN_TPQUESTAO_TITCOL (
  titTipoQuestao INT NOT NULL,
  titNroOrdem INT NOT NULL,
  titTituloColuna VARCHAR(255),
  PRIMARY KEY (titTipoQuestao, titNroOrdem)
);
CREATE TABLE TRN_TURMA_INSTRUTOR (
  ttrCodEmpresa VARCHAR(50),
  ttrCodEvento VARCHAR(50),
  ttrCodInstrutor VARCHAR(50),
  ttrCodTurma VARCHAR(50)
);

-- Personnel, company and shared tables the module reads (and a few it writes).
CREATE TABLE CAD_AREA (
  CodArea VARCHAR(50),
  CodEmpresa VARCHAR(50),
  Denominacao VARCHAR(255)
);
CREATE TABLE CAD_AREA_LOTACAO (
  CodArea VARCHAR(50),
  CodEmpresa VARCHAR(50),
  CodLotacao VARCHAR(50)
);
CREATE TABLE CAD_FATOR (
  CodFator VARCHAR(50),
  CodGrupoFator VARCHAR(50),
  DenominacaoFator VARCHAR(255)
);
CREATE TABLE CAD_FATOR_GRAU (
  CodFator VARCHAR(50),
  DescricaoGrau VARCHAR(255),
  OrdemGrau INT
);
CREATE TABLE CAD_GRUPO_FATOR (
  CodGrupoFator VARCHAR(50),
  DenominacaoGrupo VARCHAR(255)
);
CREATE TABLE CENTRO_CUSTO (
  ccuCodCentroCusto VARCHAR(50),
  ccuCodEmpresa VARCHAR(50),
  ccuDenominacao VARCHAR(255)
);
CREATE TABLE CES_CARGO (
  CodCargo VARCHAR(50) NOT NULL,
  CodEmpresa VARCHAR(50) NOT NULL,
  Denominacao VARCHAR(255),
  Habilitado INT,
  PRIMARY KEY (CodEmpresa, CodCargo)
);
CREATE TABLE CES_CARGO_ESPECIFICACAO (
  CodEmpresa VARCHAR(50) NOT NULL,
  CodCargo VARCHAR(50) NOT NULL,
  CodGrupoFator VARCHAR(50) NOT NULL,
  CodFator VARCHAR(50) NOT NULL,
  NroGrau INT NOT NULL,
  PesoFator INT,
  NroPontosGrau INT,
  Exigivel INT,
  GapAceito INT,
  PRIMARY KEY (CodEmpresa, CodCargo, CodGrupoFator, CodFator, NroGrau)
);
CREATE TABLE CRL_PESSOA_PERFIL (
  CodPessoa INT NOT NULL,
  CodGrupoFator VARCHAR(50) NOT NULL,
  CodFator VARCHAR(50) NOT NULL,
  OrdemGrau INT NOT NULL,
  PRIMARY KEY (CodPessoa, CodGrupoFator, CodFator, OrdemGrau)
);
CREATE TABLE CRL_PESSOA_PERFIL_HIST (
  CodPessoa INT NOT NULL,
  CodGrupoFator VARCHAR(50) NOT NULL,
  CodFator VARCHAR(50) NOT NULL,
  OrdemGrau INT NOT NULL,
  CodEmpresaCurso VARCHAR(50),
  CodEvento VARCHAR(50),
  CodCurso VARCHAR(50),
  PRIMARY KEY (CodPessoa, CodGrupoFator, CodFator, OrdemGrau)
);
-- T_TRN inserts into it with no column list: exactly these seven columns, in this order.
CREATE TABLE CRL_TREINAMENTO (
  CodPessoa INT NOT NULL,
  CodEmpresa VARCHAR(50) NOT NULL,
  CodEvento VARCHAR(50) NOT NULL,
  CodCurso VARCHAR(50) NOT NULL,
  Situacao INT,
  Conceito VARCHAR(255),
  EscalaConceito INT,
  PRIMARY KEY (CodPessoa, CodEmpresa, CodEvento, CodCurso)
);
CREATE TABLE CURSO (
  curCodPessoa INT NOT NULL,
  curCodCurso VARCHAR(50) NOT NULL,
  curData DATETIME NOT NULL,
  curDataTermino DATETIME,
  curDenominCurso VARCHAR(255),
  curCodArea VARCHAR(50),
  curEntidade VARCHAR(255),
  curCidade VARCHAR(255),
  curEstado VARCHAR(255),
  curPais VARCHAR(255),
  curCargaHoraria INT,
  curAproveitamento VARCHAR(255),
  curEscala INT,
  curObservacao TEXT,
  curReserva VARCHAR(255),
  curCodEvento VARCHAR(50),
  curSituacao INT,
  PRIMARY KEY (curCodPessoa, curCodCurso, curData)
);
CREATE TABLE DOCUMENTO_DETALHE (
  CodGrupo VARCHAR(50),
  CodDocumento VARCHAR(50),
  CodIdentificacao VARCHAR(50),
  Denominacao VARCHAR(255),
  Localizacao VARCHAR(255)
);
CREATE TABLE DOCUMENTO_GRUPO (
  CodGrupo VARCHAR(50),
  Denominacao VARCHAR(255)
);
CREATE TABLE DOCUMENTO_PARAMETROS (
  TipoArquivo VARCHAR(50),
  ProgramaVisualizador VARCHAR(255)
);
CREATE TABLE EMPRESA (
  empCodEmpresa VARCHAR(50),
  empRazaoSocial VARCHAR(255),
  empReserva VARCHAR(255)
);
CREATE TABLE EMPRESA_DESCRITOR (
  dcrCodEmpCargo VARCHAR(50),
  dcrCodEmpCurso VARCHAR(50),
  dcrCodEmpLotac VARCHAR(50)
);
CREATE TABLE ESTRUTURA_LOTACAO (
  eslLotacaoDenominacao VARCHAR(255),
  eslLotacaoNroSeql VARCHAR(255)
);
CREATE TABLE FILIAL (
  filCodEmpresa VARCHAR(50),
  filHabilitado INT,
  filNomeFilial VARCHAR(255),
  filNroFilial INT
);
CREATE TABLE GPRS (
  grpCodEmpresa VARCHAR(50),
  grpCodGRPS VARCHAR(50),
  grpDenominacao VARCHAR(255),
  grpHabilitado INT
);
CREATE TABLE LOTACAO (
  lotCodEmpresa VARCHAR(50),
  lotCodLotacao VARCHAR(50),
  lotDenominacao VARCHAR(255),
  lotHabilitado INT
);
CREATE TABLE MATRICULA_EXTERNA (
  mteCandidato INT,
  mteCodAgrupMatr VARCHAR(50),
  mteCodEmpresa VARCHAR(50),
  mteCodPessoa INT,
  mteNomeExtenso VARCHAR(255),
  mteNroFilial INT,
  mteNroMatrExterno INT,
  mteUltSituacao VARCHAR(255)
);
CREATE TABLE PESSOA_FIS_FUNC (
  pffCodPessoa INT NOT NULL,
  pffCodSindicato VARCHAR(50),
  pffCodCargo VARCHAR(50),
  pffCodTabSalarial VARCHAR(50),
  pffDtVigTabSal DATETIME,
  pffNivelSalarial INT,
  pffCodClasse VARCHAR(50),
  pffValorSalario DOUBLE,
  pffVlrSalDissidio DOUBLE,
  pffCodHorario VARCHAR(50),
  pffNroRegistro INT,
  pffNroChapeira VARCHAR(255),
  pffPerAquisitivo DATETIME,
  pffDataInicioATS DATETIME,
  pffDtRescisao DATETIME,
  pffAvisoIndenizado INT,
  pffDtAvisoPrevio DATETIME,
  pffCausaResc VARCHAR(255),
  pffCodMotivoSaida VARCHAR(50),
  pffMultiContrato INT,
  pffNroMltContr INT,
  pffIdDirigSindic INT,
  pffCodCargoSindic VARCHAR(50),
  pffIdIntegrCipa INT,
  pffTipoBeneficiario VARCHAR(255),
  pffRAISComissao INT,
  pffRAISTpVinculo VARCHAR(255),
  pffRAISTpAdmissao VARCHAR(255),
  pffRAISCausaResc VARCHAR(255),
  pffRAISTpSalario VARCHAR(255),
  pffRAISMes13Sal INT,
  pffRAISMesAdt13Sal INT,
  pffRAISNroMeses INT,
  pffRAISPartcipa INT,
  pffFGTSTpAdmissao VARCHAR(255),
  pffFGTSCausaResc VARCHAR(255),
  pffFGTSCodBanco VARCHAR(255),
  pffFGTSContaVinc VARCHAR(255),
  pffFGTSContaDigito VARCHAR(255),
  pffFGTSDtOpcao DATETIME,
  pffCAGEDTpAdmissao VARCHAR(255),
  pffCAGEDCausaResc VARCHAR(255),
  pffDiasVlTransp INT,
  pffReserva VARCHAR(255),
  pffNroPontosBeneficio INT,
  PRIMARY KEY (pffCodPessoa)
);
CREATE TABLE PESSOA_FUNC (
  pfuCodCentroCusto VARCHAR(50),
  pfuCodGRPS INT,
  pfuCodLotacao VARCHAR(50),
  pfuCodPessoa INT,
  pfuCodPessoaSuperv INT,
  pfuDtFimCalcDesligado DATETIME,
  pfuDtIniCalcDesligado DATETIME,
  pfuDtInicioContrato DATETIME,
  pfuIdRecMesAtu INT,
  pfuTipoContrato VARCHAR(255)
);
CREATE TABLE PESSOA_PESS (
  pesCodPessoa INT,
  pesMatrExterna INT,
  pesNomeExtenso VARCHAR(255),
  pesNroFilial INT,
  pesTipoPessoa VARCHAR(255)
);
CREATE TABLE RELDOC_DETAL (
  rldCodIdent VARCHAR(50) NOT NULL,
  rldCodDetal VARCHAR(50) NOT NULL,
  rldDenominacao VARCHAR(255),
  rldNomeExt VARCHAR(255),
  rldNroTabelas INT,
  rldReserva VARCHAR(255),
  rldEscopo INT,
  rldNroModulo INT,
  rldNivelAcesso INT,
  rldIdDono VARCHAR(255),
  PRIMARY KEY (rldCodIdent, rldCodDetal)
);
CREATE TABLE RGL_HORARIO (
  CodEmpresa VARCHAR(50),
  CodHorario VARCHAR(50),
  Descricao TEXT
);
CREATE TABLE RGL_HORARIO_DIA (
  CodEmpresa VARCHAR(50),
  CodHorario VARCHAR(50),
  DiaSemana INT,
  HoraFimTurno1 VARCHAR(255),
  HoraFimTurno2 VARCHAR(255),
  HoraInicioTurno1 VARCHAR(255),
  HoraInicioTurno2 VARCHAR(255)
);
CREATE TABLE SELECAO_RESCISAO (
  rscCodPessoa INT NOT NULL,
  rscInicAvisoPrevio DATETIME,
  rscFimAvisoPrevio DATETIME,
  rscNroDiasAviso DOUBLE,
  rscAvisoIndenizado INT,
  rscDataRescisao DATETIME,
  rscDataPagamento DATETIME,
  rscTempoServico DOUBLE,
  rscAvosFeriasVenc DOUBLE,
  rscAvosFeriasProp DOUBLE,
  rscAvos13Salario DOUBLE,
  rscCompetRescisao INT,
  rscNroMatrExterno INT,
  rscNroFilial INT,
  rscDataAdmissao DATETIME,
  rscDtInicPerAquisitivo DATETIME,
  rscCausaRescisao VARCHAR(255),
  rscDiasAteFimContrato INT,
  rscCausaRscRAIS VARCHAR(255),
  rscCausaRscFGTS VARCHAR(255),
  rscCausaRscCAGED VARCHAR(255),
  rscCodMotivoSaida VARCHAR(50),
  rscComplementar INT,
  rscIdRecMesAnt INT,
  rscIdRecMesAtu INT,
  rscIdRefDissidio INT,
  rscIdSelecao VARCHAR(255),
  rscReposVaga INT,
  rscDtHomologDissidio DATETIME,
  rscCodigoSaque VARCHAR(50),
  rscForCalcMed13 INT,
  rscForApurBase13 INT,
  rscQtdeMeses13 INT,
  rscMaioresMeses13 INT,
  rscForCalcMedFer INT,
  rscForApurBaseFer INT,
  rscQtdeMesesFer INT,
  rscMaioresMesesFer INT,
  rscForCalcMedAvPrv INT,
  rscForApurBaseAvPrv INT,
  rscQtdeMesesAvPrv INT,
  rscMaioresMesesAvPrv INT,
  rscJorSemAfastCumpr INT,
  rscJorSabCumprSemAfast INT,
  rscComprovNovoEmpr INT,
  rscDispCumprAvPrevio INT,
  rscContrTempoParcial INT,
  rscTipoTrabUrbanoRural INT,
  rscSalMesAntPago INT,
  rscCausaRscHomologNet VARCHAR(255),
  rscTipoContrTRCT VARCHAR(255),
  rscESCausaRscESocial VARCHAR(255),
  rscESTpAvisoPrevio INT,
  rscESTpAvisoPrevioObs TEXT,
  rscESNrReciboDeslig VARCHAR(255),
  rscESDtReciboAviso DATETIME,
  rscESNrProcTrabalhista VARCHAR(255),
  rscESNrAtestadoObito VARCHAR(255),
  rscESDiretorNaoEmpregado INT,
  rscESMotivoCancelamento INT,
  rscESDtCancelamento DATETIME,
  rscESMotivoCancelamentoObs TEXT,
  rscESNrInscricaoSucessao VARCHAR(255),
  rscESSucessaoObs TEXT,
  rscESDtFimQuarentena DATETIME,
  rscESIndCumprAvPrevio INT,
  rscConsIdConsig VARCHAR(255),
  rscConsInsConsig VARCHAR(255),
  rscConsNrContr VARCHAR(255),
  rscConsInsConsig1 VARCHAR(255),
  rscConsNrContr1 VARCHAR(255),
  rscConsInsConsig2 VARCHAR(255),
  rscConsNrContr2 VARCHAR(255),
  rscConsInsConsig3 VARCHAR(255),
  rscConsNrContr3 VARCHAR(255),
  PRIMARY KEY (rscCodPessoa)
);
CREATE TABLE SIS_PERFIL_FILIAL (
  CodEmpresa VARCHAR(50),
  CodPerfil VARCHAR(50),
  NroFilial INT
);
CREATE TABLE SIS_USUARIO_PERFIL (
  CodPerfil VARCHAR(50),
  CodUsuario VARCHAR(50)
);
CREATE TABLE SIS_VERSAO_PROGRAMA (
  vpgNomePrograma VARCHAR(50) NOT NULL,
  vpgVersao VARCHAR(255),
  vpgTamanho INT,
  vpgDataHora VARCHAR(255),
  PRIMARY KEY (vpgNomePrograma)
);
CREATE TABLE TIPO_PESSOA (
  tppCodTipoPessoa VARCHAR(50) NOT NULL,
  tppDenominacao VARCHAR(255),
  tppPesFisCadastro INT,
  PRIMARY KEY (tppCodTipoPessoa)
);

-- Subject tables (a code and its description): the pick lists name them by code, and
-- o76Habilidade reads and writes any of them by its name. All share one structure.
CREATE TABLE AREA (
  cadCodDetAssunto VARCHAR(50) NOT NULL,
  cadDenominacao VARCHAR(255),
  cadCodNivel VARCHAR(50),
  cadOrigem INT,
  cadCodGrupoFator VARCHAR(50),
  cadDenominacaoGrupo VARCHAR(255),
  PRIMARY KEY (cadCodDetAssunto)
);
CREATE TABLE CAGEDRES LIKE AREA;
CREATE TABLE CAUSARES LIKE AREA;
CREATE TABLE CRITAPRV LIKE AREA;
CREATE TABLE ESTADO LIKE AREA;
CREATE TABLE ESTCIVIL LIKE AREA;
CREATE TABLE FATOR LIKE AREA;
CREATE TABLE FGCAURES LIKE AREA;
CREATE TABLE FORMATRN LIKE AREA;
CREATE TABLE GRAUINST LIKE AREA;
CREATE TABLE HABILID LIKE AREA;
CREATE TABLE METODTEC LIKE AREA;
CREATE TABLE MOTVOSAI LIKE AREA;
CREATE TABLE NACIONAL LIKE AREA;
CREATE TABLE NIVELCUR LIKE AREA;
CREATE TABLE PUBLALVO LIKE AREA;
CREATE TABLE RACAURES LIKE AREA;
CREATE TABLE SITUACAO LIKE AREA;
CREATE TABLE TIPCONTR LIKE AREA;
CREATE TABLE TIPOTRN LIKE AREA;
CREATE TABLE TPAFHNET LIKE AREA;
CREATE TABLE TPCTTRCT LIKE AREA;
CREATE TABLE TPRSESOC LIKE AREA;
CREATE TABLE TRCAEXSI LIKE AREA;
