-- First-start rows of the maker's core libraries.

-- SYSADMIN's initial password "sysadmin", as oLogin.CR_EncriptaSenha stores it (SHA-256, Base64).
INSERT INTO SIS_SYSADMIN (Senha) VALUES (encode(sha256(convert_to('sysadmin', 'UTF8')), 'base64'));

-- Options of module 9 (Gerenciador do Sistema), read by G_s76CarregaOpcoes and the libraries.
INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Valor, Descricao) VALUES
    (9, 1, '6', 'Tamanho mínimo da senha (6 a 10)'),
    (9, 2, '0', 'Número de senhas anteriores que não podem ser repetidas (0 a 99)'),
    (9, 3, '1', 'Controle de usuários (0 = usuários finais, 1 = perfis de controle)'),
    (9, 4, '3', 'Número de tentativas de acesso por login (0 = sem limite)'),
    (9, 5, '0', 'Número de estações simultâneas por usuário (0 = sem limite)'),
    (9, 6, '0', 'Tempo máximo de inatividade em minutos (0 = sem bloqueio)'),
    (9, 8, '0', 'Complexidade da senha (0 = livre, 1 = letras e números, 2 = letras, números e símbolos)'),
    (9, 9, '1', 'Exibe o último acesso no login (0 = não, 1 = sim)'),
    (9, 10, '0', 'Restrição de horário de acesso (0 = não, 1 = sim)'),
    (9, 11, '1', 'Gera trilha de auditoria (0 = não, 1 = sim)');

-- GEF parameter 6: the customer's customisation code (CustomID); blank = standard installation.
INSERT INTO SIS_PARAMETRO_GEF (NroModulo, CodEmpresa, NroFilial, NroParametro, Valor, Descricao)
    VALUES (0, '', 0, 6, '', 'Código da customização do cliente (CustomID)');
