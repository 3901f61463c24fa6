-- Schema of the main database "sim-master" of SIM Galrovio (ConexaoDB.GetConnection), derived from the SQL in src.
-- Plainest form: no foreign keys; primary keys on surrogate ids, plus the natural keys that saving relies on (the code inserts and,
-- when the error says duplicate, updates). Firebird tables (Millennium, franchise ERP) are not here. Load as the owning role; seed.sql follows.
-- The program writes dates as culture text too (cSQLString(Now) under pt-BR: 15/12/2025 10:30:00), so day-first input, as on a
-- PostgreSQL set up with a Brazilian locale. ISO dates and output are not affected.
DO $$ BEGIN EXECUTE format('ALTER DATABASE %I SET datestyle TO %L', current_database(), 'ISO, DMY'); END $$;
SET datestyle TO 'ISO, DMY';
CREATE EXTENSION IF NOT EXISTS unaccent; -- frmProdutoExclusivoRegra uses unaccent()
CREATE SEQUENCE logerro_seq; -- registraLogErro: logerros.id
CREATE SEQUENCE subcategory_seq; -- frmCadastrarSubcategoria: subcategory.id
CREATE TABLE acesso_controle (token text);
CREATE TABLE address (id serial PRIMARY KEY, city text, state text);
CREATE TABLE agent (id serial PRIMARY KEY, active boolean, atividade_principal text, city text, corporatename text, email text, externalupdatedate timestamp, information text, inscription text, modificationdate timestamp, neighborhood text, phone text, registrationdate timestamp, state text, street text, tradename text, zipcode text);
CREATE TABLE brand (id serial PRIMARY KEY, description text, name text, sim_millenium_id integer);
CREATE TABLE category (id serial PRIMARY KEY, active boolean, description text, name text, nome_web text, old_since text, sim_millenium_id integer);
CREATE TABLE cfg_email_envio (email_de text, host text, porta_com_ssl text, porta_sem_ssl text, senha text);
CREATE TABLE cfg_relatorios_emails (email_de text, emails_para text, relatorio text);
CREATE TABLE chamado (id serial PRIMARY KEY, conclusao text, data_abertura timestamp, data_encerramento timestamp, data_previsao date, descricao text, destacar_usuario integer, grupo text, situacao text, tipo text, usuario_abertura_id integer, usuario_responsavel_id integer, visualizado boolean);
CREATE TABLE chamado_aviso (pendente integer, usuario_id integer);
CREATE TABLE chamado_interacao (anexo bytea, chamado_id integer, data timestamp, data_servico_final date, data_servico_inicial date, descricao text, extensao text, sequencia integer, tempo_minutos numeric, tempo_realizado numeric, usuario_id integer);
CREATE TABLE chaves_xml (chave text);
CREATE TABLE chaves_xml_grendene (chave text, importado boolean);
CREATE TABLE classification (id serial PRIMARY KEY, active boolean, description text, name text);
CREATE TABLE client (id serial PRIMARY KEY, active boolean, atividade_principal text, atividades_secundarias text, bloqueio_canada_epi boolean, bloqueio_grande_mercado boolean, cidade text, city text, classification_id integer, classificationnameonclient text, cnpj text, cobrar_sell_out boolean, corporatename text, country text, data_ultima_consulta date, email text, estado text, externalupdatedate timestamp, franquia_area_atuacao text, franquia_area_exclusividade text, franquia_ativa boolean, franquia_codigo_galrovio text, franquia_data_abertura text, franquia_data_vencimento date, franquia_produtos_exclusivos text, franquia_tipo_de_loja text, galroviopartner boolean, ie text, inscription text, integrationid text, licensed_id integer, modificationdate timestamp, modificationdateonclient timestamp, neighborhood text, nome_personalizado text, perc_marketing numeric, perc_royalties numeric, phone text, responsable text, situacao_receita text, state text, street text, tradename text, validated boolean, valor_servidor numeric, zipcode text);
CREATE TABLE client_aud (id integer, rev integer, revtype smallint, active boolean, atividade_principal text, atividades_secundarias text, bloqueio_canada_epi boolean, bloqueio_grande_mercado boolean, cidade text, city text, classification_id integer, classificationnameonclient text, cnpj text, cobrar_sell_out boolean, corporatename text, country text, data_ultima_consulta date, email text, estado text, externalupdatedate timestamp, franquia_area_atuacao text, franquia_area_exclusividade text, franquia_ativa boolean, franquia_codigo_galrovio text, franquia_data_abertura text, franquia_data_vencimento date, franquia_produtos_exclusivos text, franquia_tipo_de_loja text, galroviopartner boolean, ie text, inscription text, integrationid text, licensed_id integer, modificationdate timestamp, modificationdateonclient timestamp, neighborhood text, nome_personalizado text, perc_marketing numeric, perc_royalties numeric, phone text, responsable text, situacao_receita text, state text, street text, tradename text, validated boolean, valor_servidor numeric, zipcode text);
CREATE TABLE client_obs (inscription text, data timestamp, texto text, user_id integer);
CREATE TABLE client_address (addresses_id integer, client_id integer);
CREATE TABLE cob_classificacao (id serial PRIMARY KEY, classificacao text, descricao text);
CREATE TABLE cob_grupo (id serial PRIMARY KEY, grupo text);
CREATE TABLE collection (id serial PRIMARY KEY, description text, name text, sim_millenium_id integer);
CREATE TABLE color (id serial PRIMARY KEY, code text, description text, sim_corgalrovio text, sim_descricaopantone text, sim_millenium_id integer);
CREATE TABLE comissionados (id serial PRIMARY KEY, ativo boolean, inscription text, name text, observacao text);
CREATE TABLE comissionados_comissoes (id serial PRIMARY KEY, comissionado_id integer, licensed_id integer, perc_comissao numeric, perc_desconto numeric, estados text, departamentos text, referencias text, ativo boolean); -- one commission rule of an agent for a licensee (modComissoes, frmCadastrarComissoes); estados, departamentos, referencias: comma-separated limits, empty = all
CREATE TABLE comissionados_franquias (id serial PRIMARY KEY, ativo boolean, inscription text, name text, observacoes text, perc_comissao numeric, valor_fixo numeric);
CREATE TABLE command (id serial PRIMARY KEY, command text, executed boolean, licensed_id integer, versionnumber integer);
CREATE TABLE configuration (key text, modificationdate timestamp, value numeric);
CREATE TABLE core (id serial PRIMARY KEY, description text, name text);
CREATE TABLE department (id serial PRIMARY KEY, description text, name text, sim_millenium_id integer);
CREATE TABLE dimensao (altura text, category_name text, comprimento text, largura text, peso text, subcategory_name text, type_name text);
CREATE TABLE division (id serial PRIMARY KEY, name text);
CREATE TABLE entity_brand (id integer, brand_id integer);
CREATE TABLE entity_category (id integer, categories_id integer, category_id integer);
CREATE TABLE entity_classification (id integer, classification_id integer);
CREATE TABLE entity_collection (id integer, collection_id integer, collections_id integer);
CREATE TABLE entity_color (id integer, colors_id integer);
CREATE TABLE entity_core (id integer, core_id integer);
CREATE TABLE entity_department (id integer, departaments_id integer, department_id integer);
CREATE TABLE entity_division (id integer, divisions_id integer);
CREATE TABLE entity_funcionalidade (id integer, funcionalidade_id integer);
CREATE TABLE entity_garantia (id integer, garantia_id integer);
CREATE TABLE entity_linha (id integer, linha_id integer);
CREATE TABLE entity_measureunity (id integer, measure_unit_id integer, measureunits_id integer);
CREATE TABLE entity_motivo_nota (id integer, sim_motivo_nota_id integer);
CREATE TABLE entity_motivo_pedido (id integer, motivosdecancelamento_id integer);
CREATE TABLE entity_order_type (id integer, sim_tipo_pedido_id integer);
CREATE TABLE entity_price_table (id integer, price_table_id integer);
CREATE TABLE entity_size (id integer, size_id integer);
CREATE TABLE entity_subcategory (id integer, categories_id integer, subcategories_id integer);
CREATE TABLE entity_tipo_nota (id integer, sim_tipo_nota_id integer);
CREATE TABLE entity_type (id integer, type_id integer, types_id integer);
CREATE TABLE exclusividade_venda (id serial PRIMARY KEY, assunto_email text, ativo boolean, corpo_email text, data_cadastro timestamp, data_final_nota date, data_final_pedido date, data_inicial_nota date, data_inicial_pedido date, descricao text, licensed_id integer);
CREATE TABLE exclusividade_venda_category (category_id integer, regra_id integer, subcategory_id integer, type_id integer);
CREATE TABLE exclusividade_venda_classification (classification_id integer, regra_id integer);
CREATE TABLE exclusividade_venda_client (cnpj text, regra_id integer);
CREATE TABLE exclusividade_venda_client_desconsiderar (cnpj text, regra_id integer);
CREATE TABLE exclusividade_venda_email (email text, regra_id integer);
CREATE TABLE exclusividade_venda_licensed (licensed_id_target text, regra_id integer);
CREATE TABLE exclusividade_venda_product (reference text, regra_id integer);
CREATE TABLE fap_inf_complementar (inf_complementar_1 text, inf_complementar_2 text, inf_complementar_3 text, inf_complementar_4 text, inf_complementar_5 text, inf_complementar_6 text, inf_complementar_7 text, inf_complementar_8 text, licensed_id integer);
CREATE TABLE fap_inf_complementar_valores (inf_complementar integer, licensed_id integer, valor text); -- inf_complementar: 1..8, valor: an upper-case option text
CREATE TABLE fap_pais_origem (pais text);
CREATE TABLE fechamento_ajuste (id serial PRIMARY KEY, licensed_id integer, mes_fechamento date, tipo text, valor numeric);
CREATE TABLE fechamento_ajuste_mkt (licensed_id integer, mes_fechamento date, tipo text, valor numeric);
CREATE TABLE fechamento_antecipacao (data_antecipacao date, data_registro date, licensed_id integer, mes_fechamento date, nota text, valor numeric);
CREATE TABLE fechamento_comissao_fixa (comissionado_id integer, mes_fechamento date, valor numeric);
CREATE TABLE fechamento_comissao_manual (comissao_id integer, comissionado_id integer, devolvido numeric, faturado numeric, fechamento_id integer, licensed_id integer, mes_fechamento date, observacao text, royalties numeric, valor numeric, PRIMARY KEY (mes_fechamento, comissionado_id, licensed_id)); -- one entry per month, earner and licensee (frmFechamentoComissaoManual; frmConsultaComissoes groups by this key)
CREATE TABLE fechamento_credito (credito numeric, debito numeric, fechamento_id integer, inscription text, licensed_id integer, media_royalties numeric, mes_fechamento date, nota text, nota_origem text, serie text, serie_origem text);
CREATE TABLE fechamento_licenciado (id serial PRIMARY KEY, acrescimo_financeiro numeric, base_calculo numeric, creditado numeric, data_hora_fechamento timestamp, debitado numeric, desconto_financeiro numeric, diasdevolucao numeric, diastroca numeric, foradoprazo numeric, licensed_id integer, mes_fechamento date, nota_fiscal text, perc_royalties_padrao numeric, qtde_devolvida numeric, qtde_faturada numeric, royalties_devolvido numeric, royalties_fechamento numeric, royalties_gerado numeric, royalties_saldo numeric, saldo_financeiro numeric, saldo_minimo_obrigatorio numeric, sim_royalties_adc numeric, user_id integer, valor_devolucao numeric, valor_faturado numeric, valor_marketing numeric, valor_marketing_franquias numeric, valor_marketing_midia numeric, valor_marketing_nao_emitido numeric, valor_marketing_trade numeric, valor_pirataria numeric);
CREATE TABLE fechamento_licenciado_comissoes (comissao_id integer, comissionado_id integer, devolvido numeric, faturado numeric, fechamento_id integer, licensed_id integer, mes_fechamento date, royalties numeric, valor_comissao numeric);
CREATE TABLE fechamento_licenciado_comissoes_manual (comissao_id integer, comissionado_id integer, devolvido numeric, faturado numeric, fechamento_id integer, licensed_id integer, mes_fechamento date, royalties numeric, tipo text, valor_comissao numeric);
CREATE TABLE fechamento_licenciado_manual (licensed_id integer, mes_fechamento date, nota_fiscal text, royalties numeric, valor_devolucao numeric, valor_faturado numeric);
CREATE TABLE fechamento_notas_devolucao (base numeric, classification_id integer, corporatename text, data_nota_origem date, date date, diascorridos numeric, fechamento_id integer, inscription text, licensed_id integer, media_royalties numeric, mes_fechamento date, mkt_franquia numeric, mkt_institucional numeric, mkt_midia numeric, mkt_trade numeric, nota_origem text, number text, observacao text, qtde numeric, regra_royalties text, royalties_adicional numeric, royalties_devolvidos numeric, royalties_nota numeric, serie text, serie_origem text, valor_devolucao numeric);
CREATE TABLE fechamento_notas_venda (base numeric, classification_id integer, cofins numeric, corporatename text, date date, desconto numeric, fechamento_id integer, frete numeric, icms numeric, inscription text, ipi numeric, licensed_id integer, media_royalties numeric, mes_fechamento date, mkt_franquia numeric, mkt_institucional numeric, mkt_midia numeric, mkt_trade numeric, number text, observacao text, pis numeric, qtde numeric, regra_mkt text, regra_royalties text, royalties_cobrado numeric, royalties_nota numeric, serie text, sim_perc_royalties_adc numeric, sim_regra_royalties_adc text, sim_royalties_adc numeric, st numeric, valor_faturado numeric);
CREATE TABLE fechamento_previa (licensed_id integer, mes_previa date, PRIMARY KEY (licensed_id, mes_previa)); -- one preview per licensee and month (frmFechamentoLicenciado.btnRegistrarPrevia)
CREATE TABLE fechamento_previa_notas (invoice_id integer, licensed_id integer, mes_previa date, tipo text);
CREATE TABLE fechamento_saldo (inscription text, licensed_id integer, saldo numeric);
CREATE TABLE funcionalidade (id serial PRIMARY KEY, name text);
CREATE TABLE garantia (id serial PRIMARY KEY, name text);
CREATE TABLE invoice (id serial PRIMARY KEY, aditionalinfo text, bonificacao_autorizacao_data date, bonificacao_autorizada boolean, bonificacao_user_id integer, cancellationreason text, cancelled boolean, client_id integer, clientinscriptiononclient text, complementarinfo text, conferred boolean, currency text, date date, de text, eletronickey text, fechamento_id integer, filialcode text, forceorderautocreation text, freightvalue numeric, information text, inscription text, integrationdate timestamp, integrationid text, justificativa_bonificacao text, licenciado text, licensed_id integer, model text, number text, numero text, paymentconditionnameonclient text, pendencia_externa boolean, serie text, statuscomferece text, tipo_bonificacao text, validated boolean);
CREATE TABLE invoice_attach (attach bytea, extension text, inscription text, licensed_id integer, number text, sequence integer, serie text);
CREATE TABLE invoice_directory (id integer, nomearquivo text, serie text, arquivo_id integer, anexo bytea, extensao text, arquivo_oid oid); -- frmAnexosNotas inserts by position in this order, always with id 1
CREATE TABLE invoice_item (id serial PRIMARY KEY, amount numeric, canceledinvoicemodel text, canceledinvoicenumber text, canceledinvoiceserie text, cfopcode text, cofins numeric, discount numeric, icms numeric, icmss numeric, invoice_id integer, ipi numeric, modificationdate timestamp, nao_rateia_mkt text, pis numeric, product_id integer, producteanonclient text, sim_cfop_id integer, sim_perc_cob_final numeric, sim_perc_mkt_royalties numeric, sim_perc_royalties numeric, sim_perc_royalties_adc integer, sim_regra_mkt_royalties text, sim_regra_royalties text, sim_regra_royalties_adc text, sim_regra_royalties_cliente_id integer, sim_regra_royalties_produto_id integer, sim_regra_royalties_pxc_id integer, sim_royalties numeric, sim_royalties_adc numeric, sim_royalties_cliente numeric, sim_royalties_marketing numeric, sim_royalties_produto numeric, sim_valor_base numeric, sim_valor_cob_final numeric, suframavalue numeric, type_id integer, type_log text, unitvalue numeric);
CREATE TABLE invoice_item_order_item (invoice_item_id integer, orderitems_id integer);
CREATE TABLE invoice_obs (inscription text, licensed_id integer, numero text, serie text, user_id integer, data timestamp, texto text);
CREATE TABLE invoice_orders (invoice_id integer, orders_id integer);
CREATE TABLE invoice_validation (id serial PRIMARY KEY, fieldname text, invoice_id integer, message text);
CREATE TABLE licensed (id serial PRIMARY KEY, active boolean, alerta_itens_sem_cadastro boolean, caminho_imagens_fap text, cnpj text, cobrabrinde text, controlabrinde text, data_cpf_mkt_final date, data_cpf_mkt_inicial date, data_final_cpf date, data_final_marketing date, data_final_pirataria date, data_inicial_cpf date, data_inicial_marketing date, data_inicial_pirataria date, dias_faturamento text, dias_itens_sem_cadastro numeric, email_fap_comercial text, email_fap_status_1 text, email_fap_status_2 text, email_fap_status_3 text, email_itens_sem_cadastro text, email_notificacao_fap text, emite_nota_mkt_institucional text, fap1obrigatoria boolean, fap_limite_descricao text, fap_tempo_1 numeric, fap_tempo_2 numeric, fap_tempo_3 numeric, grande_mercado boolean, imgfap1 numeric, imgfap2 numeric, inscricao_estadual text, liberacao_exportacao text, name text, nome_reduzido text, oficial boolean, perc_franquias numeric, perc_institucional numeric, perc_marketing numeric, perc_midia numeric, perc_mkt_cpf numeric, perc_pirataria numeric, perc_royalties_cpf numeric, perc_trade numeric, preco_minimo_sell_in numeric, preco_minimo_sell_out numeric, sim_consideradevolucao text, sim_dados_correspondencia text, sim_data_final_meta text, sim_data_inicial_meta text, sim_descontacofins text, sim_descontacofins_mkt text, sim_descontadesconto text, sim_descontadesconto_mkt text, sim_descontafrete text, sim_descontafrete_mkt text, sim_descontaicms text, sim_descontaicms_mkt text, sim_descontaipi text, sim_descontaipi_mkt text, sim_descontapis text, sim_descontapis_mkt text, sim_descontast text, sim_descontast_mkt text, sim_descontasuframa text, sim_descontasuframa_mkt text, sim_descontoespecial text, sim_diafechamento text, sim_diascancelamento text, sim_diasdevolucao text, sim_diastroca text, sim_email text, sim_exclusividade_produtos text, sim_grupo integer, sim_info_complementar text, sim_iniciocontrato date, sim_masterlicenciado text, sim_mercado text, sim_mercado_royalties text, sim_millenium_id integer, sim_numerocontrato text, sim_observacao text, sim_prazopagamento text, sim_prazopagamentomkt text, sim_responsavel text, sim_royalties numeric, sim_status text, sim_subtraist text, sim_subtraist_mkt text, sim_taxa_adesao text, sim_tipo_produto text, sim_validadecontrato date, sim_valor_meta numeric, sim_verba_atleta text, sim_verba_pirataria text, sim_verbapublicidade text, token text, type_fap text);
CREATE TABLE licensed_attach (attach bytea, extension text, licensed_id integer, sequence integer);
CREATE TABLE licensed_aud (id integer, rev integer, revtype smallint, active boolean, alerta_itens_sem_cadastro boolean, caminho_imagens_fap text, cnpj text, cobrabrinde text, controlabrinde text, data_cpf_mkt_final date, data_cpf_mkt_inicial date, data_final_cpf date, data_final_marketing date, data_final_pirataria date, data_inicial_cpf date, data_inicial_marketing date, data_inicial_pirataria date, dias_faturamento text, dias_itens_sem_cadastro numeric, email_fap_comercial text, email_fap_status_1 text, email_fap_status_2 text, email_fap_status_3 text, email_itens_sem_cadastro text, email_notificacao_fap text, emite_nota_mkt_institucional text, fap1obrigatoria boolean, fap_limite_descricao text, fap_tempo_1 numeric, fap_tempo_2 numeric, fap_tempo_3 numeric, grande_mercado boolean, imgfap1 numeric, imgfap2 numeric, inscricao_estadual text, liberacao_exportacao text, name text, nome_reduzido text, oficial boolean, perc_franquias numeric, perc_institucional numeric, perc_marketing numeric, perc_midia numeric, perc_mkt_cpf numeric, perc_pirataria numeric, perc_royalties_cpf numeric, perc_trade numeric, preco_minimo_sell_in numeric, preco_minimo_sell_out numeric, sim_consideradevolucao text, sim_dados_correspondencia text, sim_data_final_meta text, sim_data_inicial_meta text, sim_descontacofins text, sim_descontacofins_mkt text, sim_descontadesconto text, sim_descontadesconto_mkt text, sim_descontafrete text, sim_descontafrete_mkt text, sim_descontaicms text, sim_descontaicms_mkt text, sim_descontaipi text, sim_descontaipi_mkt text, sim_descontapis text, sim_descontapis_mkt text, sim_descontast text, sim_descontast_mkt text, sim_descontasuframa text, sim_descontasuframa_mkt text, sim_descontoespecial text, sim_diafechamento text, sim_diascancelamento text, sim_diasdevolucao text, sim_diastroca text, sim_email text, sim_exclusividade_produtos text, sim_grupo integer, sim_info_complementar text, sim_iniciocontrato date, sim_masterlicenciado text, sim_mercado text, sim_mercado_royalties text, sim_millenium_id integer, sim_numerocontrato text, sim_observacao text, sim_prazopagamento text, sim_prazopagamentomkt text, sim_responsavel text, sim_royalties numeric, sim_status text, sim_subtraist text, sim_subtraist_mkt text, sim_taxa_adesao text, sim_tipo_produto text, sim_validadecontrato date, sim_valor_meta numeric, sim_verba_atleta text, sim_verba_pirataria text, sim_verbapublicidade text, token text, type_fap text); -- audit copy of licensed per revision (written by the web system)
CREATE TABLE licensed_documents (attach bytea, document text, extension text, licensed_id integer);
CREATE TABLE licensed_filiais (codigo_filial text, descricao text, licensed_id integer);
CREATE TABLE licensed_fina (additional_info text, city text, cliente text, cod_millennium text, country text, email_mkt text, email_prt text, email_rep text, email_roy text, emp_mes_fim text, emp_mes_inicio date, emp_valor_mensal text, licensed_id integer, modificationdate timestamp, neighborhood text, nome_nota text, parcela text, pconta text, phone text, registrationdate timestamp, state text, street text, street_number text, tipo text, venc_mkt text, venc_prt text, venc_rep text, venc_roy text, zipcode text);
CREATE TABLE licensed_franquia (cliente text, email_mkt text, email_prt text, email_rep text, email_roy text, emp_mes_fim text, emp_mes_inicio date, emp_valor_mensal text, franquia_id integer, id_millenium integer, modificationdate timestamp, nome_nota text, parcela text, registrationdate timestamp, tipo text, venc_mkt text, venc_prt text, venc_rep text, venc_roy text);
-- frmCadastrarMinimoGarantido saves periods; the year and month that Mínimos x Fechamentos and the closing look a minimum up by are its last day's.
CREATE TABLE licensed_minimo_garantido (ano integer GENERATED ALWAYS AS (extract(year FROM data_final)::integer) STORED, data_final date, data_inicial date, faturamento_anual numeric, licensed_id integer, marketing_anual numeric, mes integer, mes_aplicacao integer GENERATED ALWAYS AS (extract(month FROM data_final)::integer) STORED, percentual_faturamento numeric, percentual_royalties numeric, royalties_anual numeric, PRIMARY KEY (licensed_id, data_inicial, data_final)); -- saving inserts and updates when the error says duplicate, so the key must be unique
-- The months of each period (at most the last 12), numbered as Mínimos x Fechamentos' columns (12 = mes_aplicacao), sharing the minimums evenly.
CREATE VIEW licensed_minimo_garantido_mes AS SELECT licensed_id, ano, 12 - k AS mes, 100.0 / meses AS percentual_faturamento, 100.0 / meses AS percentual_royalties
  FROM (SELECT licensed_id, ano, LEAST(12, (ano - extract(year FROM data_inicial)::integer) * 12 + mes_aplicacao - extract(month FROM data_inicial)::integer + 1) AS meses FROM licensed_minimo_garantido) m, generate_series(0, meses - 1) k;
CREATE TABLE licensed_multi (licensed_multi_id integer, licensed_id integer, PRIMARY KEY (licensed_multi_id, licensed_id)); -- licensees linked to the multi licence of licensed_multi_id (frmCadastrarLicenciado > Cadastrar Multi)
CREATE TABLE licensed_multi_documents (attach bytea, document text, extension text, licensed_multi_id integer);
CREATE TABLE licensed_product_fina (id serial PRIMARY KEY, centro_custo text, codigo text, descricao text, plano_contas text, tipo text);
CREATE TABLE licensed_representacao (ativo boolean, comissao numeric, licensed_id integer, modificationdate timestamp, prazo_final text, prazo_inicial text, registrationdate timestamp, tipo text);
CREATE TABLE licensed_taxa_adesao (data_final date, data_inicial date, licensed_id integer, numero_nota text, observacao text, parcelas text, valor_total numeric);
CREATE TABLE licensed_temp (id serial PRIMARY KEY, active boolean, bloqueado boolean, cnpj text, cobrabrinde text, controlabrinde text, name text, sim_dados_correspondencia text, sim_data_final_meta text, sim_data_inicial_meta text, sim_descontacofins text, sim_descontadesconto text, sim_descontafrete text, sim_descontaicms text, sim_descontaipi text, sim_descontapis text, sim_descontast text, sim_descontasuframa text, sim_diafechamento text, sim_diascancelamento text, sim_diasdevolucao text, sim_diastroca text, sim_email text, sim_exclusividade_produtos text, sim_grupo integer, sim_info_complementar text, sim_masterlicenciado text, sim_mercado text, sim_mercado_royalties text, sim_numerocontrato text, sim_observacao text, sim_prazopagamento text, sim_responsavel text, sim_royalties numeric, sim_taxa_adesao text, sim_tipo_produto text, sim_validadecontrato date, sim_valor_meta numeric, sim_verba_atleta text, sim_verba_pirataria text, sim_verbapublicidade text); -- a licensee awaiting approval (frmCadastrarLicenciadoTemp): licensed's columns plus bloqueado; its id comes from licensed's sequence (the licensee's own id when it changes one)
CREATE TABLE licensed_temp_documents (attach bytea, document text, extension text, licensed_id integer);
CREATE TABLE linha (id serial PRIMARY KEY, name text);
CREATE TABLE log_alteracao_ean (data timestamp, ean_anterior text, ean_novo text, licensed_id integer, motivo text, numero_pedido_nota text, tipo text, usuario_id integer);
CREATE TABLE logerros (id serial PRIMARY KEY, baixado boolean, datahora timestamp, excecao text, observacao text, rotina text);
CREATE TABLE measure_unit (id serial PRIMARY KEY, description text, name text);
CREATE TABLE order_item (id serial PRIMARY KEY, amount numeric, cancelationreason text, deliverydate date, discount numeric, ipi numeric, order_id integer, orderitemidentifier text, price numeric, product_id integer, producteanonclient text, referencia text);
CREATE TABLE order_item_aud (id integer, rev integer, revtype smallint, amount numeric, cancelationreason text, deliverydate date, discount numeric, ipi numeric, order_id integer, orderitemidentifier text, price numeric, product_id integer, producteanonclient text, referencia text); -- audit copy per revision (Envers style); frmDetalhaItensPedido shows the items of the order's previous revision
CREATE TABLE order_type (id serial PRIMARY KEY, name text);
CREATE TABLE order_validation (fieldname text, message text, order_id integer);
CREATE TABLE orders (id serial PRIMARY KEY, clientinscriptiononclient text, code text, condpgto text, conferred boolean, emissiondate date, information text, integrationid text, licensed_id integer, paymentconditionnameonclient text, representante text, responsableinscriptiononclient text, type_id integer, validated boolean, versionnumber text);
CREATE TABLE orders_aud (id integer, rev integer, revtype smallint, clientinscriptiononclient text, code text, condpgto text, emissiondate date, integrationid text, licensed_id integer, paymentconditionnameonclient text, representante text, responsableinscriptiononclient text, type_id integer, validated boolean, versionnumber text); -- audit copy per revision (Envers style)
CREATE TABLE palavras_proibidas_fap (palavra text UNIQUE); -- saving reports "Palavra já cadastrada." when the insert fails as a duplicate, so the word must be unique
CREATE TABLE planejamento (id serial PRIMARY KEY, ano integer, licensed_id integer, mes text, seqmes integer, valor numeric, UNIQUE (licensed_id, ano, mes)); -- mes: first three letters of the month column (jan, fev, ...); saving inserts and updates on a duplicate key
CREATE TABLE planejamento_exportacao (id serial PRIMARY KEY, ano integer, licensed_id integer, mes text, seqmes integer, valor numeric, UNIQUE (licensed_id, ano, mes)); -- mes: first three letters of the month column (jan, fev, ...); saving inserts and updates on a duplicate key
CREATE TABLE planejamento_royalties (id serial PRIMARY KEY, ano integer, licensed_id integer, mes text, seqmes integer, valor numeric, UNIQUE (licensed_id, ano, mes)); -- mes: first three letters of the month column (jan, fev, ...); saving inserts and updates on a duplicate key
CREATE TABLE planejamento_royalties_exportacao (id serial PRIMARY KEY, ano integer, licensed_id integer, mes text, seqmes integer, valor numeric, UNIQUE (licensed_id, ano, mes)); -- mes: first three letters of the month column (jan, fev, ...); saving inserts and updates on a duplicate key
CREATE TABLE price_table (id serial PRIMARY KEY, description text, name text);
CREATE TABLE product (id serial PRIMARY KEY, brand_id integer, caracteristicas_produto text, category_id integer, collection_id integer, color_id integer, department_id integer, descricao_produto_anuncio text, description text, division_id integer, ean text, ean_group text, funcionalidade_id integer, galroviocode text, garantia_id integer, icmsaliquot numeric, integradoftpomni boolean, integradomillfinanceiro boolean, integradomillfranquia boolean, integradovitrine boolean, integradovitrine3 boolean, integrationid text, ipialiquot numeric, licensed_id integer, linha_id integer, measureunit_id integer, name text, ncm text, nome_complemento text, palavras_chave text, preco_sell_in numeric, preco_sell_out numeric, reference text, registrationdate timestamp, releasemkt text, size_id integer, subcategory_id integer, type_id integer, validated boolean);
CREATE TABLE product_validation (id serial PRIMARY KEY, fieldname text, message text, product_id integer); -- frmImportaTemp
CREATE TABLE produto_estoque_loja (loja text);
CREATE TABLE produto_exclusivo_regra (bairro text, category_id integer, cep text, cidade text, department_id integer, descricao text, estado text, licensed_id integer, subcategories_id text); -- subcategories_id: comma-separated subcategory ids
CREATE TABLE produto_img_manual (id serial PRIMARY KEY, anexo bytea, extensao text, licensed_id integer, nomearquivo text, referencia text);
CREATE TABLE produto_vitrine_estoque (bloqueado boolean, cor text, data_lancamento date, ean text, estoque numeric, incluir boolean, loja text, referencia text, tamanho text, vitrine integer);
CREATE TABLE produtos_oculta_vitrine (ean text);
CREATE TABLE profile (id serial PRIMARY KEY, name text);
CREATE TABLE profile_permission (permissions_id text, profile_id integer); -- permission names such as priceTable_edit
CREATE TABLE relatorio_oportunidade_licenciado (id serial PRIMARY KEY, ativo boolean, classification_ids text, dias_pesquisa integer, email text, estado text, licensed_id integer, licensed_ids_pesquisa text, ticket_medio_minimo numeric);
CREATE TABLE relatorio_recuperacao_cliente (id serial PRIMARY KEY, ativo boolean, dias_pesquisa integer, dias_sem_compras integer, email text, estado text, licensed_id integer, ticket_medio_minimo numeric);
CREATE TABLE rf_cnae_ibge (cd_cnae text, st_subclasse text);
CREATE TABLE rf_cnae_por_empresa (cd_cnae text, st_cnpj text);
CREATE TABLE rf_empresa (st_cnpj_base text, st_razao_social text);
CREATE TABLE rf_estabelecimento (cd_municipio text, cd_pais text, st_bairro text, st_cep text, st_cnpj text, st_cnpj_base text, st_ddd1 text, st_email text, st_logradouro text, st_nome_fantasia text, st_numero text, st_telefone1 text, st_tipo_logradouro text, st_uf text);
CREATE TABLE rf_municipios (cd_municipio text, st_municipio text);
CREATE TABLE rf_pais (cd_pais text, st_pais text);
CREATE TABLE sim_agent_licensed_state_city (agent_id integer, city_id integer, licensed_id integer, modificationdate timestamp, registrationdate timestamp, state_id integer);
CREATE TABLE sim_cfop (id serial PRIMARY KEY, invoicetypecfopentity_sim_tipo_nota_id integer, licensed_id integer, sim_codigo integer, sim_descricao text);
CREATE TABLE sim_cfop_attach (attach bytea, cfop_id integer, extension text, sequence integer);
CREATE TABLE sim_city (id serial PRIMARY KEY, name text, state_id integer);
CREATE TABLE sim_ficha_analise_produto_02 (id serial PRIMARY KEY, caracteristicas_produto text, descricao text, fase integer, licensed_id integer, reference text, referencia text, release text);
CREATE TABLE sim_fpa02_anexos (id serial PRIMARY KEY, anexo bytea, fpa02_id integer, nomearquivo text, tipo text);
CREATE TABLE sim_fpa02_produto (ficha02_id integer, referencia text);
CREATE TABLE sim_funcoes (modificationdate timestamp, sim_funcao text);
CREATE TABLE sim_grupo (id serial PRIMARY KEY, sim_millenium_id integer, sim_name text);
CREATE TABLE sim_grupo_loja (id serial PRIMARY KEY, inscription text, licensed_id integer, modificationdate timestamp, registrationdate timestamp, sim_active boolean, sim_descricao text, sim_grupo_loja_id integer, sim_licensed_id integer, sim_nome text);
CREATE TABLE sim_grupo_loja_clientes (inscription text, sim_active boolean, sim_desconto numeric, sim_grupo_loja_id integer, PRIMARY KEY (sim_grupo_loja_id, inscription)); -- saving inserts and updates when the error says duplicate, so the key must be unique
CREATE TABLE sim_motivo_nota (id serial PRIMARY KEY, sim_desconta_royalties text, sim_descricao text, sim_nome text);
CREATE TABLE sim_motivo_pedido (id serial PRIMARY KEY, sim_desconta_royalties text, sim_descricao text, sim_nome text);
CREATE TABLE sim_pendencias (id serial PRIMARY KEY, sim_dataabertura timestamp, sim_databaixa text, sim_descricao text, sim_prazo date, sim_referencia text, sim_responsaveis text, sim_tipo text, sim_usuarioabertura_id integer, tipo text);
CREATE TABLE sim_pendencias_responsaveis (sim_responsaveis text, sim_tipo text);
CREATE TABLE sim_regra_adc_produtos (cob_classificacao_id integer, cob_grupo_id integer, ean text, sim_regra_id integer);
CREATE TABLE sim_regra_adc_royalties_produto (id serial PRIMARY KEY, sim_nome text);
CREATE TABLE sim_regra_clientes (sim_client_id integer, sim_client_integrationid text, sim_regra_id integer, sim_royalties numeric);
CREATE TABLE sim_regra_clientes_temp (sim_active boolean, sim_client_id integer, sim_client_integrationid text, sim_regra_id integer, sim_royalties numeric, PRIMARY KEY (sim_regra_id, sim_client_integrationid)); -- saving inserts and updates when the error says duplicate, so the key must be unique
CREATE TABLE sim_regra_mkt_clientes (sim_client_id integer, sim_client_integrationid text, sim_regra_id integer, sim_royalties numeric); -- clients and rates of a client marketing rule (frmCadastrarRoyaltiesMktCliente), shaped like sim_regra_clientes
CREATE TABLE sim_regra_mkt_royalties_cliente (id serial PRIMARY KEY, sim_data_validade_final date, sim_data_validade_inicial date, sim_licensed_id integer, sim_nome text); -- client marketing rules, shaped like sim_regra_royalties_cliente
CREATE TABLE sim_regra_mkt_royalties_tipo_nota (id serial PRIMARY KEY, modificationdate timestamp, registrationdate timestamp, sim_active boolean, sim_cobra_ipi boolean, sim_cobra_st boolean, sim_data_validade_final date, sim_data_validade_inicial date, sim_desconta_cofins boolean, sim_desconta_icms boolean, sim_desconta_pis boolean, sim_descontadesconto boolean, sim_descontafrete boolean, sim_descontasuframa boolean, sim_descricao text, sim_licensed_id integer, sim_nome text, sim_tipo_pessoa text);
CREATE TABLE sim_regra_mkt_royalties_tipo_nota_paises (id_regra integer, pais text);
CREATE TABLE sim_regra_mkt_tipo_nota (sim_active boolean, sim_regra_mkt_tipo_nota_id integer, sim_royalties numeric, sim_tipo_nota_id integer, PRIMARY KEY (sim_regra_mkt_tipo_nota_id, sim_tipo_nota_id)); -- saving inserts and updates when the error says duplicate, so the key must be unique
CREATE TABLE sim_regra_produtos (sim_regra_id integer, sim_royalties numeric);
CREATE TABLE sim_regra_pxc (sim_regra_id integer, sim_royalties numeric);
CREATE TABLE sim_regra_royalties_cliente (id serial PRIMARY KEY, sim_data_validade_final date, sim_data_validade_inicial date, sim_licensed_id integer, sim_nome text);
CREATE TABLE sim_regra_royalties_cliente_anexo (sim_anexo bytea, sim_extensao text, sim_regra_id integer, sim_sequencia integer);
CREATE TABLE sim_regra_royalties_cliente_temp (id serial PRIMARY KEY, modificationdate timestamp, registrationdate timestamp, sim_data_validade_final date, sim_data_validade_inicial date, sim_descricao text, sim_licensed_id integer, sim_nome text);
CREATE TABLE sim_regra_royalties_produto (id serial PRIMARY KEY, sim_licensed_id integer);
CREATE TABLE sim_regra_royalties_produto_anexo (sim_anexo bytea, sim_extensao text, sim_regra_id integer, sim_sequencia integer);
CREATE TABLE sim_regra_royalties_pxc (id serial PRIMARY KEY, sim_licensed_id integer);
CREATE TABLE sim_regra_royalties_pxc_anexo (sim_anexo bytea, sim_extensao text, sim_regra_id integer, sim_sequencia integer);
CREATE TABLE sim_regra_royalties_tipo_nota (id serial PRIMARY KEY, modificationdate timestamp, registrationdate timestamp, sim_active boolean, sim_cobra_ipi boolean, sim_cobra_st boolean, sim_data_validade_final date, sim_data_validade_inicial date, sim_desconta_cofins boolean, sim_desconta_icms boolean, sim_desconta_pis boolean, sim_descontadesconto boolean, sim_descontafrete boolean, sim_descontasuframa boolean, sim_descricao text, sim_licensed_id integer, sim_nome text, sim_tipo_pessoa text);
CREATE TABLE sim_regra_royalties_tipo_nota_anexo (sim_anexo bytea, sim_extensao text, sim_regra_id integer, sim_sequencia integer);
CREATE TABLE sim_regra_royalties_tipo_nota_aud (id integer, rev integer, revtype smallint, modificationdate timestamp, registrationdate timestamp, sim_active boolean, sim_cobra_ipi boolean, sim_cobra_st boolean, sim_data_validade_final date, sim_data_validade_inicial date, sim_desconta_cofins boolean, sim_desconta_icms boolean, sim_desconta_pis boolean, sim_descontadesconto boolean, sim_descontafrete boolean, sim_descontasuframa boolean, sim_descricao text, sim_licensed_id integer, sim_nome text, sim_tipo_pessoa text); -- audit copy per revision (Envers style)
CREATE TABLE sim_regra_royalties_tipo_nota_paises (id_regra integer, pais text);
CREATE TABLE sim_regra_tipo_nota (sim_active boolean, sim_regra_tipo_nota_id integer, sim_royalties numeric, sim_tipo_nota_id integer, PRIMARY KEY (sim_regra_tipo_nota_id, sim_tipo_nota_id)); -- saving inserts and updates when the error says duplicate, so the key must be unique
CREATE TABLE sim_state (id serial PRIMARY KEY, name text);
CREATE TABLE sim_tabela_preco (id serial PRIMARY KEY, licensed_id integer, sim_active boolean, sim_data_final date, sim_data_inicial date, sim_descricao text, sim_nome text);
CREATE TABLE sim_tabela_preco_ean (sim_licensed_id integer);
CREATE TABLE sim_tabela_preco_itens (id serial PRIMARY KEY, rev integer, sim_active boolean, sim_preco numeric, sim_preco_12 numeric, sim_preco_17 numeric, sim_preco_7 numeric, sim_preco_distribuidor numeric, sim_preco_ecom numeric, sim_preco_franquia numeric, sim_product_id integer, sim_product_integrationid text, sim_tabela_id integer, sim_usuario_id integer);
CREATE TABLE sim_tabela_preco_itens_aud (id integer, rev integer, revtype smallint, sim_active boolean, sim_preco numeric, sim_preco_12 numeric, sim_preco_17 numeric, sim_preco_7 numeric, sim_preco_distribuidor numeric, sim_preco_ecom numeric, sim_preco_franquia numeric, sim_product_id integer, sim_product_integrationid text, sim_tabela_id integer, sim_usuario_id integer); -- audit copy per revision (Envers style)
CREATE TABLE sim_tabela_preco_temp (sim_preco numeric, sim_preco_12 numeric, sim_preco_17 numeric, sim_preco_7 numeric, sim_preco_distribuidor numeric, sim_preco_ecom numeric, sim_preco_franquia numeric, sim_product_integrationid text); -- items waiting for a price table, with their prices (frmItensPendentesTabelaPreco)
CREATE TABLE sim_tipo_nota (id serial PRIMARY KEY, sim_cobra_royalties boolean, sim_desconta_royalties text, sim_descricao text, sim_royalties numeric, sim_tipo text, sim_tipo_movimento text);
CREATE TABLE sim_tipo_pedido (id serial PRIMARY KEY, sim_descricao text, sim_royalties numeric, sim_tipo text);
CREATE TABLE sim_wf_regra_clientes (data timestamp, regra_id integer, texto text, user_id integer);
CREATE TABLE sim_wf_regra_produtos (data timestamp, regra_id integer, texto text, user_id integer);
CREATE TABLE sim_wf_regra_produtos_preco (data timestamp, regra_id integer, texto text, user_id integer);
CREATE TABLE sim_wf_regra_pxc (data timestamp, regra_id integer, texto text, user_id integer);
CREATE TABLE sim_wf_regra_tipo_nota (data timestamp, regra_id integer, texto text, user_id integer);
CREATE TABLE size (id serial PRIMARY KEY, description text, name text, ordem text, sim_millenium_id integer);
CREATE TABLE subcategory (id serial PRIMARY KEY, active boolean, category_id integer, description text, modificationdate timestamp, name text, nome_web text, old_since text, registrationdate timestamp);
CREATE TABLE tam_grade_temp (grade text, referencia text);
CREATE TABLE tipo_bonificacao (ativo boolean, nome text);
CREATE TABLE type (id serial PRIMARY KEY, active boolean, description text, name text, old_since text, sim_millenium_id integer, subcategory_id integer);
CREATE TABLE users (id serial PRIMARY KEY, active boolean, email text, name text, senha text); -- senha: 32 lowercase hex of the MD5 of the password (GalrovioMod.GetMd5Hash)
CREATE TABLE users_profile (profiles_id integer, users_id integer);
CREATE TABLE vitrine_campos_adicionais (category_id integer, descricao_produto_anuncio text, nome_complemento text, palavras_chave text, subcategory_id integer, type_id integer);
CREATE TABLE workflow (id serial PRIMARY KEY, program text, record_id integer, startdate date, status integer);
CREATE TABLE workflow_activity (approvaldate date, approved text, users_id integer, workflow_id integer);
-- Views the code reads. licensed_qvw: one row per licensee (callers use it in scalar subqueries); data_mostra_bi is the
-- first date shown on the review panel and in the closing (no column of the code holds it, so it is the panel's own floor).
CREATE VIEW licensed_qvw AS SELECT l.id AS licensed_id, DATE '2017-01-01' AS data_mostra_bi, l.oficial, l.active AS ativo FROM licensed l;
-- vw_pedidos_saldos: one row per order line. As in frmDetalhaItensPedido, a cancellation is a line of its own (with a reason) beside the
-- ordered lines, so balance = sold - cancelled - invoiced; invoiced comes through invoice_item_order_item, cancelled invoices left out.
-- The screens value the balance as price * (qtd_vendida - qtd_fat): a cancellation line gives two rows, one at its price selling
-- -amount (with the cancelled amount) and one at price 0 selling +amount, so sold stays as ordered and the value drops by the cancellation.
CREATE VIEW vw_pedidos_saldos AS SELECT o.licensed_id, o.clientinscriptiononclient, o.code, o.emissiondate, t.name AS ordertype,
  CASE WHEN n.parte = 2 THEN 0 ELSE oi.price END AS price,
  CASE WHEN COALESCE(oi.cancelationreason, '') = '' OR n.parte = 2 THEN oi.amount ELSE -oi.amount END AS qtd_vendida,
  (SELECT SUM(ii.amount) FROM invoice_item_order_item x JOIN invoice_item ii ON ii.id = x.invoice_item_id JOIN invoice inv ON inv.id = ii.invoice_id WHERE x.orderitems_id = oi.id AND inv.cancelled IS NOT TRUE AND n.parte = 1) AS qtd_fat,
  CASE WHEN COALESCE(oi.cancelationreason, '') <> '' AND n.parte = 1 THEN oi.amount ELSE 0 END AS qtd_cancelado, o.validated, oi.product_id, oi.producteanonclient
  FROM orders o JOIN order_item oi ON oi.order_id = o.id JOIN (VALUES (1), (2)) n(parte) ON n.parte = 1 OR COALESCE(oi.cancelationreason, '') <> ''
  LEFT JOIN order_type t ON t.id = o.type_id;
-- SQL functions the code calls. Their production bodies are not in the code; these do what the names and the callers say.
-- frmDetalhaItensNota, after saving an item's value, amount, discount or note type: base = (unit value - unit discount) * amount,
-- royalties and marketing royalties = base * the item's percentages, nothing when the item's note type does not charge royalties.
CREATE FUNCTION recalcularoyalties(item_id integer) RETURNS void LANGUAGE sql AS $$
  UPDATE invoice_item i SET sim_valor_base = round((COALESCE(i.unitvalue, 0) - COALESCE(i.discount, 0)) * COALESCE(i.amount, 0), 2),
    sim_royalties = CASE WHEN (SELECT t.sim_cobra_royalties FROM sim_tipo_nota t WHERE t.id = i.type_id) IS FALSE THEN 0 ELSE round((COALESCE(i.unitvalue, 0) - COALESCE(i.discount, 0)) * COALESCE(i.amount, 0) * COALESCE(i.sim_perc_royalties, 0) / 100, 2) END,
    sim_royalties_marketing = CASE WHEN (SELECT t.sim_cobra_royalties FROM sim_tipo_nota t WHERE t.id = i.type_id) IS FALSE THEN 0 ELSE round((COALESCE(i.unitvalue, 0) - COALESCE(i.discount, 0)) * COALESCE(i.amount, 0) * COALESCE(i.sim_perc_mkt_royalties, 0) / 100, 2) END
  WHERE i.id = item_id $$;
-- frmDetalhaItensPedido: a cancellation is a line of its own beside the ordered line (balance = ordered - cancelled), and the
-- caller subtracts this from the IPI of the uncancelled lines: the IPI of the product's cancelled lines in the order.
CREATE FUNCTION totalitensipi(order_id integer, product_id integer) RETURNS numeric LANGUAGE sql STABLE AS $$
  SELECT COALESCE(SUM(oi.ipi), 0) FROM order_item oi WHERE oi.order_id = $1 AND oi.product_id = $2 AND COALESCE(oi.cancelationreason, '') <> '' $$;
-- frmDetalhaItensPedido: added to the quantity of the row of lines without a product reference. That row already sums every such line of
-- the order (uncancelled ones as its quantity, cancellation lines as its cancelled quantity), and the schema holds no other quantity of
-- an order, so nothing is left to add: the order's quantity outside order_item, which is none.
CREATE FUNCTION obterquantidade(order_id integer) RETURNS numeric LANGUAGE sql STABLE AS $$ SELECT 0::numeric $$;
-- frmConsultaNotas origin filter: PROPRIOS when some item is a product registered to the invoice's licensee, else TERCEIROS.
CREATE FUNCTION get_origem_produtos_nota(invoice_id integer) RETURNS text LANGUAGE sql STABLE AS $$
  SELECT CASE WHEN EXISTS (SELECT 1 FROM invoice v JOIN invoice_item it ON it.invoice_id = v.id JOIN product p ON p.id = it.product_id
    WHERE v.id = $1 AND p.licensed_id = v.licensed_id) THEN 'PROPRIOS' ELSE 'TERCEIROS' END $$;
-- frmFechamentoLicenciado returns: royalty per unit of the EAN on the origin invoice (licensee, number, series, client), times the amount returned.
CREATE FUNCTION getroyunitorigem(licensed_id integer, numero text, serie text, inscription text, ean text) RETURNS numeric LANGUAGE sql STABLE AS $$
  SELECT COALESCE(round(SUM(it.sim_royalties) / NULLIF(SUM(it.amount), 0), 6), 0) FROM invoice v JOIN invoice_item it ON it.invoice_id = v.id
  WHERE v.licensed_id = $1 AND v.number = $2 AND ($3 IS NULL OR v.serie = $3) AND v.clientinscriptiononclient = $4 AND it.producteanonclient = $5 AND v.cancelled IS NOT TRUE $$;
