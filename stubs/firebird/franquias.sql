-- Stand-in for the franchise/store ERP database (Firebird; ConexaoDB.GetConnectionFranquias,
-- App.config FRANQUIAS). It holds only what frmProdutosBloqueadosVitrineEstoque (Bloqueados com
-- Estoque) reads: the showcases, the suppliers whose products the ERP carries, and their names.
CREATE TABLE VITRINE (
    VITRINE INTEGER NOT NULL PRIMARY KEY,
    DESCRICAO VARCHAR(60),
    ESTOQUE_MIN NUMERIC(15,3)
);
CREATE TABLE FORNECEDORES (
    FORNECEDOR INTEGER NOT NULL PRIMARY KEY,
    FANTASIA VARCHAR(100)
);
CREATE TABLE PRODUTOS (
    FORNECEDOR INTEGER
);
-- The screen lists showcases 2 and 3 and builds an IN list from the suppliers of PRODUTOS, which
-- must not be empty, so the stand-in starts with both showcases and one supplier.
INSERT INTO VITRINE (VITRINE, DESCRICAO, ESTOQUE_MIN) VALUES (2, 'VITRINE LOJAS', 3);
INSERT INTO VITRINE (VITRINE, DESCRICAO, ESTOQUE_MIN) VALUES (3, 'VITRINE ECOMMERCE', 5);
INSERT INTO FORNECEDORES (FORNECEDOR, FANTASIA) VALUES (1, 'GALROVIO');
INSERT INTO PRODUTOS (FORNECEDOR) VALUES (1);
COMMIT;
