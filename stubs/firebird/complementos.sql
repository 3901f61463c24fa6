-- Stand-in for the complements ERP database (Firebird; ConexaoDB.GetConnectionComplementos, App.config
-- COMPLEMENTOS). It holds only what the program reads: the client register, where
-- frmCadastrarComplementoFechamento and frmCadastrarComplementoFranquia turn a client code
-- (COD_CLIENTE) into the internal client number (CLIENTE) they store, and back.
CREATE TABLE CLIENTES (
    CLIENTE INTEGER NOT NULL PRIMARY KEY,
    COD_CLIENTE VARCHAR(20)
);
