-- The rows the start needs: one company and its descriptor, one user.
INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('001', 'Empresa Exemplo');
-- Every company code of the descriptor points at the company itself.
INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpCurso, dcrCodEmpLotac, dcrCodEmpCargo, dcrCodEmpPrest, dcrCodEmpHorar, dcrCodEmpCCusto, dcrInsNumMatr)
  VALUES ('001', '001', '001', '001', '001', '001', '001', 0);
-- The user of src/NorlaVia.ini: level 0 (administrator), every privilege.
INSERT INTO SIS_USUARIO (CodUsuario, Nome, Nivel, NomeNivel, PrivilegioNivel) VALUES ('ADMIN', 'Administrador', 0, 'Administrador', 'SSSS');
