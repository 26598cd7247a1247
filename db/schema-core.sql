-- Tables of the maker's core libraries (lib/CR77Lib, CRLgnMgr80, CRLicMgr80, CRCustom80).

-- Audit trail (oAudit.CR_Registra; read by the audit screen).
CREATE TABLE SIS_AUDITORIA (
    CodUsuario   VARCHAR(64),
    DataHora     TIMESTAMP NOT NULL,
    NroModulo    SMALLINT,
    NomeEstacao  VARCHAR(64),
    CodEmpresa   VARCHAR(3),
    Operacao     VARCHAR(255)
);
CREATE INDEX SIS_AUDITORIA_DATA ON SIS_AUDITORIA (DataHora);

-- A user's session per station and module (oModObj station entries; option 9/5 limits the stations).
CREATE TABLE SIS_ESTACAO_ENTRADA (
    CodUsuario   VARCHAR(64) NOT NULL,
    NomeEstacao  VARCHAR(64) NOT NULL,
    NroModulo    SMALLINT NOT NULL,
    DataHora     TIMESTAMP,
    PRIMARY KEY (CodUsuario, NomeEstacao, NroModulo)
);

-- Last access and invalid attempts per user (SYSADMIN included); the *Anterior columns hold the
-- access before the current one, which the login notice shows.
CREATE TABLE SIS_USUARIO_ACESSO (
    CodUsuario          VARCHAR(64) PRIMARY KEY,
    DataHora            TIMESTAMP,
    NomeEstacao         VARCHAR(64),
    TentativasInvalidas SMALLINT NOT NULL DEFAULT 0,
    DataHoraAnterior    TIMESTAMP,
    EstacaoAnterior     VARCHAR(64),
    TentativasAnterior  SMALLINT NOT NULL DEFAULT 0
);

-- Password history (hashes), for the last-N rule and the validity periods.
CREATE TABLE SIS_USUARIO_SENHA (
    CodUsuario  VARCHAR(64) NOT NULL,
    DataHora    TIMESTAMP NOT NULL,
    Senha       VARCHAR(64) NOT NULL
);
CREATE INDEX SIS_USUARIO_SENHA_USR ON SIS_USUARIO_SENHA (CodUsuario, DataHora);

-- The internal administrator's password (hash), one row.
CREATE TABLE SIS_SYSADMIN (
    Senha  VARCHAR(64) NOT NULL
);

-- GEF parameters (oFAD.CR_fGetParamGEF); parameter 6 = CustomID.
CREATE TABLE SIS_PARAMETRO_GEF (
    NroModulo     SMALLINT NOT NULL,
    CodEmpresa    VARCHAR(3) NOT NULL,
    NroFilial     SMALLINT NOT NULL,
    NroParametro  SMALLINT NOT NULL,
    Valor         VARCHAR(100),
    Descricao     VARCHAR(100),
    PRIMARY KEY (NroModulo, CodEmpresa, NroFilial, NroParametro)
);

-- Licence of use and the optional modules' access keys (CRLicMgr80).
CREATE TABLE SIS_LICENCA (
    CNPJ         VARCHAR(14),
    RazaoSocial  VARCHAR(70),
    Licenca      VARCHAR(18)
);
CREATE TABLE SIS_LICENCA_MODULO (
    NroModulo    SMALLINT PRIMARY KEY,
    ChaveAcesso  INTEGER
);
