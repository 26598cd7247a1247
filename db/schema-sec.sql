-- Tables of the security objects that db/schema.sql lacks (load after it).

-- The external customisations of each module (CRCustom80's registry, oCustomMgr): their default
-- privileges are the digits a profile may be granted (Perfil.BuscaVincCustomizacao);
-- SIS_PERFIL_CUSTOM.CodRecurso holds the Identificacao. Sizes from src/f76RegCustomizacao.
CREATE TABLE SIS_CUSTOMIZACAO (
  NroModulo SMALLINT, Identificacao VARCHAR(30), Titulo VARCHAR(30), Executavel VARCHAR(128),
  LinhaComando VARCHAR(80), PrivilegiosPadrao VARCHAR(4),
  PRIMARY KEY (NroModulo, Identificacao)
);
