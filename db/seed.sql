-- Rows a first start needs and no user enters through the program.

-- Module 9 (this program): its resource tree, read at every login by G_fVerificaAcesso
-- (src/G_GEN.VB) through the 16 ItemIDs; PrivilegiosPadrao are the "AIEX" privileges that apply.
INSERT INTO SIS_RECURSO_SISTEMA
  (NroModulo, ItemKey, RootKey, ItemID, Descricao, Indentacao, PrivilegiosPadrao, Opcional, TratamSeguranca)
VALUES
  (9, 'R0900', 'ROOT',  NULL,         'Gerenciador do Sistema',         0, '1000', 0, 0),
  (9, 'R0901', 'R0900', 'CADASTRO',   'Cadastros',                      1, '1000', 0, 1),
  (9, 'R0902', 'R0901', 'PERFILSIST', 'Perfis de Usuários do Sistema',  2, '1110', 0, 1),
  (9, 'R0903', 'R0901', 'PERFILCTRL', 'Perfis de Usuários de Controle', 2, '1110', 0, 1),
  (9, 'R0904', 'R0901', 'USUARIOSIS', 'Usuários do Sistema',            2, '1110', 0, 1),
  (9, 'R0905', 'R0901', 'USUARIOCTR', 'Usuários de Controle',           2, '1110', 0, 1),
  (9, 'R0906', 'R0901', 'RECURSOS',   'Recursos',                       2, '1000', 0, 1),
  (9, 'R0907', 'R0900', 'CONFIG',     'Configurações',                  1, '1000', 0, 1),
  (9, 'R0908', 'R0907', 'CONFIGSIST', 'Configuração do Sistema',        2, '1111', 0, 1),
  (9, 'R0909', 'R0907', 'LICENSAUSO', 'Licença de Uso',                 2, '1100', 0, 1),
  (9, 'R0910', 'R0907', 'INICSIST',   'Inicialização do Sistema',       2, '1100', 0, 1),
  (9, 'R0911', 'R0900', 'SEGURANCA',  'Segurança',                      1, '1000', 0, 1),
  (9, 'R0912', 'R0911', 'AUDITORIA',  'Auditoria',                      2, '1000', 0, 1),
  (9, 'R0913', 'R0911', 'SENHAADM',   'Senha do Administrador',         2, '1100', 0, 1),
  (9, 'R0914', 'R0900', 'CUSTOM',     'Customização',                   1, '1000', 0, 1),
  (9, 'R0915', 'R0914', 'REGISTRO',   'Registro de Customização',       2, '1110', 0, 1),
  (9, 'R0916', 'R0900', 'OPCOES',     'Opções',                         1, '1100', 0, 1);

-- Module 9's options 1 to 10 (read by G_s76CarregaOpcoes, src/G_GEN.VB) with their defaults and
-- the labels of the options dialog (CROpcMgr80).
INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Valor, Descricao) VALUES
  (9, 1, '6', 'Tamanho mínimo da senha (6 a 10)'),
  (9, 2, '0', 'Senhas anteriores que não podem ser repetidas (0 a 99)'),
  (9, 3, '0', 'Controle de usuários (0 = usuários finais, 1 = controle)'),
  (9, 4, '0', 'Tentativas de acesso'),
  (9, 5, '0', 'Acessos simultâneos por usuário (0 = sem limite)'),
  (9, 6, '0', 'Tempo máximo de inatividade (minutos)'),
  (9, 7, '0', 'Tempo máximo sem acesso'),
  (9, 8, '0', 'Complexidade da senha'),
  (9, 9, '0', 'Registra o último acesso (0/1)'),
  (9, 10, '0', 'Restrição de horário (0/1)')
;

-- SYSADMIN's initial password "sysadmin", as oLogin.CR_EncriptaSenha stores it (SHA-256, Base64).
INSERT INTO SIS_SYSADMIN (Senha) VALUES (encode(sha256(convert_to('sysadmin', 'UTF8')), 'base64'));

-- Option 11 of module 9: the audit trail (HSIS.GeraTrilha), next to options 1 to 10 of seed.sql.
INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Valor, Descricao) VALUES
    (9, 11, '1', 'Gera trilha de auditoria (0 = não, 1 = sim)');

-- GEF parameter 6: the customer's customisation code (CustomID); blank = standard installation.
INSERT INTO SIS_PARAMETRO_GEF (NroModulo, CodEmpresa, NroFilial, NroParametro, Valor, Descricao)
    VALUES (0, '', 0, 6, '', 'Código da customização do cliente (CustomID)');
