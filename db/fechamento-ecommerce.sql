-- Schema of the e-commerce settlement database "fechamento-ecommerce" (ConexaoDB.GetConnectionFechamentoEcommerce). Plainest form: PK on surrogate ids only.
DO $$ BEGIN EXECUTE format('ALTER DATABASE %I SET datestyle TO %L', current_database(), 'ISO, DMY'); END $$; -- day-first date text, as sim-master
CREATE TABLE ajustes_financeiros (id serial PRIMARY KEY, data date, id_loja integer, observacao text, valor numeric);
CREATE TABLE fechamento (id serial PRIMARY KEY, ajustamento_repasse numeric, data_inicial date, data_operacao timestamp, id_loja integer, id_usuario integer, valor_final_comissao numeric, valor_final_frete_repasse numeric, valor_final_impostos numeric, valor_final_produtos numeric, valor_final_produtos_devolucao numeric, valor_final_produtos_vendas numeric, valor_final_repasse numeric);
CREATE TABLE fechamento_pedido (id serial PRIMARY KEY, cod_pedido text, comissao_adicional numeric, cpf text, data date, frete_retem text, id_fechamento integer, id_pedido integer, nota text, percentual_comissao numeric, tipo_calculo text, tipo_movimento text, tipo_pagamento text, valor_comissao numeric, valor_desconto numeric, valor_faturado numeric, valor_frete numeric, valor_ipi numeric, valor_produtos numeric, valor_repasse numeric);
CREATE TABLE item_pedido (id_pedido integer, preco numeric, qty numeric);
CREATE TABLE lojas (id serial PRIMARY KEY, ativo boolean, cnpj text, data_fechamento integer, descricao text, is_enable integer); -- data_fechamento: closing day of the month (frmCadastrarDoca writes 10)
CREATE TABLE lojas_marketplace (id serial PRIMARY KEY, ativo boolean, base_comissao text, fk_lojas integer, fk_marketplace integer, percentual numeric, retem_repassa text);
CREATE TABLE lojas_marketplace_comissoes_valores (id serial PRIMARY KEY, valor_percentual numeric);
CREATE TABLE marketplace (id_mkt serial PRIMARY KEY, ativo boolean, cod text, data_fechamento integer, descricao text); -- data_fechamento: closing day of the month
CREATE TABLE pedidos (id serial PRIMARY KEY, cliente text, cnpj_loja text, cod_pedido text, cpf text, data_emissao_nf date, desconto numeric, frete numeric, id_sistema_pagamento integer, id_tipo integer, ipi numeric, nota text, operacao text);
CREATE TABLE pedidos_manuais (id serial PRIMARY KEY, cod_pedido text, cpf text, data date, data_emissao_nf date, desconto numeric, frete numeric, id_loja integer, nota text, total_produtos numeric);
CREATE TABLE relacoes_lojas_marketplace_comissoes (id_comissao integer, id_loja_marketplace integer);
CREATE TABLE sistemas_pagamento (id serial PRIMARY KEY, desconto_fixo numeric, desconto_percentual numeric, descricao text);
