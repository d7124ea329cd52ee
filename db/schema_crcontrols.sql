-- Tables of the CRControls replacements (stubs/CRControls), loaded after schema.sql.
-- Module options of the options manager (CROpcMgr80): one row per module and option number.
CREATE TABLE IF NOT EXISTS SIS_OPCAO_MODULO (
  NroModulo SMALLINT NOT NULL,
  NroOpcao SMALLINT NOT NULL,
  Descricao VARCHAR(120) NOT NULL DEFAULT '',
  Valor VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (NroModulo, NroOpcao)
);
-- The options module 8 (training) reads at its start (T_TRN.T_sCarregaOpcoes).
INSERT IGNORE INTO SIS_OPCAO_MODULO (NroModulo, NroOpcao, Descricao, Valor) VALUES
  (8, 0, 'Situação inicial de um evento novo (posição na lista de situações)', '0'),
  (8, 1, 'Cursos estruturados por disciplina (0 = sim, 1 = não)', '0'),
  (8, 2, 'Dias de antecedência do aviso de vencimento de cursos (0 = 30 dias)', '0'),
  (8, 3, 'Permite inscrição em evento em andamento (1 = sim, 0 = não)', '0');
