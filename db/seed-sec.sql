-- Module 9's options 1 to 10 (read by G_s76CarregaOpcoes, src/G_GEN.VB) with their defaults and
-- the labels of the options dialog (CROpcMgr80). Load after db/seed.sql.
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
ON CONFLICT DO NOTHING;
