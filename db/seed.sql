-- Rows sim-master needs to start (loaded after sim-master.sql). No demo data.
-- Login: user Administrador (or admin@simgalrovio.local), password admin (senha = md5('admin') in lowercase hex, as GalrovioMod.GetMd5Hash gives).
INSERT INTO users (id, name, email, active, senha) VALUES (1, 'Administrador', 'admin@simgalrovio.local', true, '21232f297a57a5a743894a0e4a801fc3');
INSERT INTO profile (id, name) VALUES (1, 'ADMINISTRADOR'); -- the name frmConsultaComissoes, frmChamados and frmCadastrarChamado check
INSERT INTO users_profile (users_id, profiles_id) VALUES (1, 1);
DO $$ BEGIN PERFORM setval(pg_get_serial_sequence('users', 'id'), 1); PERFORM setval(pg_get_serial_sequence('profile', 'id'), 1); END $$;
-- Profile 1 holds every permission the code names: each menu .Tag in frmMenu.Designer.vb and each validaPermissao("...") argument.
-- The empty one keeps visible the first-level menu items whose Tag is "" (Pedidos > Consulta Saldo Pedidos): frmMenu.ocultaMenuSemPermissao
-- hides a first-level item whenever its Tag is not among the profile's permissions, even an empty Tag.
INSERT INTO profile_permission (profile_id, permissions_id) SELECT 1, p FROM (VALUES
  (''), ('agent_view'), ('alertasaldopedidos_edit'), ('alterarean_edit'), ('category_edit'), ('cfg_relatorios_emails_edit'), ('cfgmktfechamento_edit'), ('cfop_add'),
  ('cfop_edit'), ('cfop_view'), ('classification_edit'), ('classification_view'), ('client_add'), ('client_edit'), ('client_view'), ('comissionados_view'),
  ('complementoFechamento_view'), ('complementoFranquia_view'), ('division_view'), ('exclusividadeVenda_view'), ('fap02_view'), ('fechamento_edit'), ('fechamento_view'), ('fechamentoecommerce_edit'),
  ('franquia_view'), ('garantia_view'), ('importarxml'), ('invoice_edit'), ('invoice_view'), ('invoiceattach_edit'), ('invoiceType_edit'), ('invoiceType_view'),
  ('licensed_edit'), ('licensed_view'), ('linha_view'), ('order_temp'), ('order_view'), ('orderType_view'), ('palavraschave_view'), ('planejamento_add'),
  ('planejamento_edit'), ('planejamento_view'), ('priceTable_edit'), ('priceTable_view'), ('product_add'), ('product_edit'), ('product_img_add'), ('product_view'),
  ('productweb_view'), ('produtoFechamento_view'), ('profile_view'), ('recalcularoyalties_edit'), ('royaltyClientRule_edit'), ('royaltyClientRule_view'), ('royaltyMktClientRule_view'), ('royaltyProductClientRule_edit'),
  ('royaltyProductRule_edit'), ('storeGroup_view'), ('subcategory_view'), ('taxaadesao_edit'), ('user_view'), ('vitrine_view')) AS v(p);
-- Classifications the code names by id: 6 franchises (closings, frmDetalhaCliente's mail), 47 export (closings, Clientes
-- Exportação), 74 to be classified (frmPainelConferencia). New ones start past 80, the other id frmDetalhaCliente takes as a franchise.
INSERT INTO classification (id, name, active) VALUES (6, 'FRANQUIAS', true), (47, 'EXPORTAÇÃO', true), (74, 'PARA CLASSIFICAR', true);
DO $$ BEGIN PERFORM setval(pg_get_serial_sequence('classification', 'id'), 80); END $$;
-- GalrovioMod.validaToken reads acesso_controle.token into a Double: the row must exist with a number.
INSERT INTO acesso_controle (token) VALUES ('0');
-- frmCfgEmailsRelaatorios only updates these rows (one per report the code sends); each has a local recipient (enviarEmail
-- refuses an empty one), which that screen changes.
INSERT INTO cfg_relatorios_emails (relatorio, emails_para) VALUES ('ALTERACAO FRANQUIA', 'franquias@simgalrovio.local'),
  ('ALTERACAO LICENCIADO', 'licenciados@simgalrovio.local'), ('FECHAMENTO REALIZADO', 'fechamentos@simgalrovio.local'),
  ('MINIMOS GARANTIDOS', 'fechamentos@simgalrovio.local');
-- GalrovioMod.enviarEmail takes its SMTP server from here (the last row): a local server, plain on port 25, SSL on 465.
INSERT INTO cfg_email_envio (email_de, senha, host, porta_sem_ssl, porta_com_ssl) VALUES ('sim@simgalrovio.local', '', '127.0.0.1', '18025', '18025');
