-- First-start rows of the maker's core libraries.

-- SYSADMIN's initial password "sysadmin", as oLogin.CR_EncriptaSenha stores it (SHA-256, Base64).
INSERT INTO SIS_SYSADMIN (Senha) VALUES (encode(sha256(convert_to('sysadmin', 'UTF8')), 'base64'));

-- Option 11 of module 9: the audit trail (HSIS.GeraTrilha), next to options 1 to 10 of seed.sql.
INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Valor, Descricao) VALUES
    (9, 11, '1', 'Gera trilha de auditoria (0 = não, 1 = sim)');

-- GEF parameter 6: the customer's customisation code (CustomID); blank = standard installation.
INSERT INTO SIS_PARAMETRO_GEF (NroModulo, CodEmpresa, NroFilial, NroParametro, Valor, Descricao)
    VALUES (0, '', 0, 6, '', 'Código da customização do cliente (CustomID)');
