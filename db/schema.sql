-- SisMgr database (PostgreSQL 15): the tables that the program's SQL, pick lists and report
-- formulas name, and the tables of the security objects. Names are unquoted (they fold to lower
-- case). Values the code writes unquoted are integers, quoted ones are text; flags count NULL as 0.

-- Access profiles. The replication INSERT (src/o77PerfilReplicacao.vb) gives no column list:
-- Codigo, Denominacao, Supervisor, Privilegios, TipoPerfil and 11 NULLs, so the table keeps
-- exactly these 16 columns in this order.
CREATE TABLE SIS_PERFIL (
  Codigo VARCHAR(8) PRIMARY KEY,
  Denominacao VARCHAR(70),
  Supervisor SMALLINT,          -- 0 supervisor, 1 normal, 2 normal with ExecSP, 3/4 basic profile
  Privilegios VARCHAR(4),       -- "AIEX" digits, e.g. "1100"
  TipoPerfil SMALLINT,          -- 0 (or NULL) system, 1 control
  CodPerfilBase VARCHAR(8),
  IndReplicaRecurso SMALLINT,
  Desabilitado SMALLINT,
  Descricao VARCHAR(2500),
  Reserva1 VARCHAR(20), Reserva2 VARCHAR(20), Reserva3 VARCHAR(20), Reserva4 VARCHAR(20),
  Reserva5 VARCHAR(20), Reserva6 VARCHAR(20), Reserva7 VARCHAR(20)
);

CREATE TABLE SIS_PERFIL_EMPRESA (
  CodPerfil VARCHAR(8), CodEmpresa VARCHAR(3),
  PRIMARY KEY (CodPerfil, CodEmpresa)
);

CREATE TABLE SIS_PERFIL_FILIAL (
  CodPerfil VARCHAR(8), CodEmpresa VARCHAR(3), NroFilial SMALLINT,
  PRIMARY KEY (CodPerfil, CodEmpresa, NroFilial)
);

CREATE TABLE SIS_PERFIL_LOTACAO (
  CodPerfil VARCHAR(8), CodEmpresa VARCHAR(3), NroFilial SMALLINT, CodLotacao VARCHAR(20),
  PRIMARY KEY (CodPerfil, CodEmpresa, NroFilial, CodLotacao)
);

CREATE TABLE SIS_PERFIL_MODULO (
  CodPerfil VARCHAR(8), NroModulo SMALLINT,
  PRIMARY KEY (CodPerfil, NroModulo)
);

-- CodRecurso is the resource's ItemKey; an empty Privilegio inherits the profile's.
CREATE TABLE SIS_PERFIL_RECURSO (
  CodPerfil VARCHAR(8), NroModulo SMALLINT, CodRecurso VARCHAR(10), Privilegio VARCHAR(4),
  PRIMARY KEY (CodPerfil, NroModulo, CodRecurso)
);

CREATE TABLE SIS_PERFIL_CUSTOM (
  CodPerfil VARCHAR(8), NroModulo SMALLINT, CodRecurso VARCHAR(30), Privilegio VARCHAR(4),
  PRIMARY KEY (CodPerfil, NroModulo, CodRecurso)
);

CREATE TABLE SIS_PERFIL_TIPOPESSOA (
  CodPerfil VARCHAR(8), CodTipoPessoa VARCHAR(10),
  PRIMARY KEY (CodPerfil, CodTipoPessoa)
);

CREATE TABLE SIS_PERFIL_FOLHA (
  CodPerfil VARCHAR(8), CodFolha VARCHAR(10),
  PRIMARY KEY (CodPerfil, CodFolha)
);

CREATE TABLE SIS_PERFIL_RESTRICAO (
  CodPerfil VARCHAR(8), DiaSemana SMALLINT, InicioRestricao VARCHAR(8), FimRestricao VARCHAR(8),
  PRIMARY KEY (CodPerfil, DiaSemana, InicioRestricao)
);

-- The profiles' index text in ten 250-character slices (src/o77PerfilIndice.vb).
CREATE TABLE SIS_PERFIL_INDICE (
  pflIndCodigo INTEGER PRIMARY KEY,
  pflIndDescricao1 VARCHAR(250), pflIndDescricao2 VARCHAR(250), pflIndDescricao3 VARCHAR(250),
  pflIndDescricao4 VARCHAR(250), pflIndDescricao5 VARCHAR(250), pflIndDescricao6 VARCHAR(250),
  pflIndDescricao7 VARCHAR(250), pflIndDescricao8 VARCHAR(250), pflIndDescricao9 VARCHAR(250),
  pflIndDescricao10 VARCHAR(250)
);

-- Rows of the profile reports, per station (src/f77PerfisImprime.vb): 1 company, 2 module,
-- 3 person type, 4 resource; 20 profile slots of code, name and link cell.
CREATE TABLE SIS_PERFIL_VINCULOS_TMP (
  PFLNROESTACAO SMALLINT, PFLTIPOITEM SMALLINT, PFLDESCRICAOITEM VARCHAR(255), PFLNROITEM SMALLINT,
  PFLCOD_01 VARCHAR(8), PFLCOD_02 VARCHAR(8), PFLCOD_03 VARCHAR(8), PFLCOD_04 VARCHAR(8),
  PFLCOD_05 VARCHAR(8), PFLCOD_06 VARCHAR(8), PFLCOD_07 VARCHAR(8), PFLCOD_08 VARCHAR(8),
  PFLCOD_09 VARCHAR(8), PFLCOD_10 VARCHAR(8), PFLCOD_11 VARCHAR(8), PFLCOD_12 VARCHAR(8),
  PFLCOD_13 VARCHAR(8), PFLCOD_14 VARCHAR(8), PFLCOD_15 VARCHAR(8), PFLCOD_16 VARCHAR(8),
  PFLCOD_17 VARCHAR(8), PFLCOD_18 VARCHAR(8), PFLCOD_19 VARCHAR(8), PFLCOD_20 VARCHAR(8),
  PFLDESC_01 VARCHAR(70), PFLDESC_02 VARCHAR(70), PFLDESC_03 VARCHAR(70), PFLDESC_04 VARCHAR(70),
  PFLDESC_05 VARCHAR(70), PFLDESC_06 VARCHAR(70), PFLDESC_07 VARCHAR(70), PFLDESC_08 VARCHAR(70),
  PFLDESC_09 VARCHAR(70), PFLDESC_10 VARCHAR(70), PFLDESC_11 VARCHAR(70), PFLDESC_12 VARCHAR(70),
  PFLDESC_13 VARCHAR(70), PFLDESC_14 VARCHAR(70), PFLDESC_15 VARCHAR(70), PFLDESC_16 VARCHAR(70),
  PFLDESC_17 VARCHAR(70), PFLDESC_18 VARCHAR(70), PFLDESC_19 VARCHAR(70), PFLDESC_20 VARCHAR(70),
  PFLVINC_01 SMALLINT, PFLVINC_02 SMALLINT, PFLVINC_03 SMALLINT, PFLVINC_04 SMALLINT,
  PFLVINC_05 SMALLINT, PFLVINC_06 SMALLINT, PFLVINC_07 SMALLINT, PFLVINC_08 SMALLINT,
  PFLVINC_09 SMALLINT, PFLVINC_10 SMALLINT, PFLVINC_11 SMALLINT, PFLVINC_12 SMALLINT,
  PFLVINC_13 SMALLINT, PFLVINC_14 SMALLINT, PFLVINC_15 SMALLINT, PFLVINC_16 SMALLINT,
  PFLVINC_17 SMALLINT, PFLVINC_18 SMALLINT, PFLVINC_19 SMALLINT, PFLVINC_20 SMALLINT
);

CREATE TABLE SIS_USUARIO (
  Codigo VARCHAR(64) PRIMARY KEY,
  Nome VARCHAR(40),
  Senha VARCHAR(100),
  SenhaTipoValidade SMALLINT,   -- 1 = permanent
  SenhaPrazoValidade SMALLINT,
  SenhaValidadeMinima SMALLINT,
  SenhaTrocaProxAcesso SMALLINT,
  Situacao SMALLINT,            -- 0 active, 1 disabled
  TipoUsuario SMALLINT,         -- 0 system, 1 control
  Email VARCHAR(70),
  AdmAtualizacoes SMALLINT
);

CREATE TABLE SIS_USUARIO_PERFIL (
  CodUsuario VARCHAR(64), CodPerfil VARCHAR(8),
  PRIMARY KEY (CodUsuario, CodPerfil)
);

-- One tree per module: the module row has RootKey 'ROOT' and Indentacao 0; each resource's
-- RootKey is its parent's ItemKey. ItemKey is "R" + the 2-digit module + a sequence, given
-- parents first, so ItemKey order is tree order.
CREATE TABLE SIS_RECURSO_SISTEMA (
  NroModulo SMALLINT,
  ItemKey VARCHAR(10),
  RootKey VARCHAR(10),
  ItemID VARCHAR(20),
  Descricao VARCHAR(100),
  Indentacao SMALLINT,
  PrivilegiosPadrao VARCHAR(4),
  Opcional SMALLINT,
  CustomID VARCHAR(20),
  TratamSeguranca SMALLINT,
  PRIMARY KEY (NroModulo, ItemKey)
);

-- Module options, shared by CROpcMgr80 and oFAD.CR_fGetOpcaoModulo.
CREATE TABLE SIS_MODULO_OPCAO (
  NroModulo SMALLINT, NroOpcao SMALLINT, Valor VARCHAR(100), Descricao VARCHAR(100),
  PRIMARY KEY (NroModulo, NroOpcao)
);

CREATE TABLE PARAMETRO_INSTALACAO (
  parInsNroSequencial SMALLINT PRIMARY KEY,
  parInsNomeParametro VARCHAR(40),
  parInsConteudoParam VARCHAR(10)
);

CREATE TABLE EMPRESA (
  empCodEmpresa VARCHAR(3) PRIMARY KEY,
  empRazaoSocial VARCHAR(70),
  empChaveAtivacao INTEGER
);

CREATE TABLE EMPRESA_DESCRITOR (
  dcrCodEmpresa VARCHAR(3) PRIMARY KEY,
  dcrCodEmpLotac VARCHAR(3)
);

CREATE TABLE FILIAL (
  filCodEmpresa VARCHAR(3), filNroFilial SMALLINT, filNomeFilial VARCHAR(70),
  filHabilitado SMALLINT,       -- 0 or NULL = enabled
  PRIMARY KEY (filCodEmpresa, filNroFilial)
);

CREATE TABLE LOTACAO (
  lotCodEmpresa VARCHAR(3), lotCodLotacao VARCHAR(20), lotDenominacao VARCHAR(70),
  PRIMARY KEY (lotCodEmpresa, lotCodLotacao)
);

-- Approvers per company, branch and lotação (customisation CST0021, src/o77TipoAprovador.vb):
-- up to three users of SIS_USUARIO, in the order they approve; an unused slot is NULL.
CREATE TABLE TIPO_APROVADOR (
  tapCodEmpresa VARCHAR(3), tapNroFilial SMALLINT, tapCodLotacao VARCHAR(20),
  tapCodUsuario1 VARCHAR(64), tapCodUsuario2 VARCHAR(64), tapCodUsuario3 VARCHAR(64),
  PRIMARY KEY (tapCodEmpresa, tapNroFilial, tapCodLotacao)
);

CREATE TABLE TIPO_PESSOA (
  tppCodTipoPessoa VARCHAR(10) PRIMARY KEY,
  tppDenominacao VARCHAR(70)
);

CREATE TABLE TIPOFOLHA (
  tflCodFolha VARCHAR(10) PRIMARY KEY,
  tflDenominRotina VARCHAR(70)
);

CREATE TABLE WEB_MENU_PORTAL (
  wmpCodMenu INTEGER PRIMARY KEY,
  wmpNome VARCHAR(100)
);

CREATE TABLE WEB_MENU_PORTAL_CONFIG (
  wmcCodEmp VARCHAR(3), wmcCodMenu INTEGER, wmcExibe SMALLINT,
  PRIMARY KEY (wmcCodEmp, wmcCodMenu)
);

-- The external customisations of each module (CRCustom80's registry, oCustomMgr): their default
-- privileges are the digits a profile may be granted (Perfil.BuscaVincCustomizacao);
-- SIS_PERFIL_CUSTOM.CodRecurso holds the Identificacao. Sizes from src/f76RegCustomizacao.
CREATE TABLE SIS_CUSTOMIZACAO (
  NroModulo SMALLINT, Identificacao VARCHAR(30), Titulo VARCHAR(30), Executavel VARCHAR(128),
  LinhaComando VARCHAR(80), PrivilegiosPadrao VARCHAR(4),
  PRIMARY KEY (NroModulo, Identificacao)
);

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

-- The e-mail letter control (src/o77EmlControleAviso.vb): one row, the user who receives the
-- e-mail letter (module option 9/18) and the address it goes to, kept by the users screen.
CREATE TABLE SIS_EML_CONTROLE_AVISO (
    CodUsuario  VARCHAR(64) PRIMARY KEY,
    Email       VARCHAR(70)
);
