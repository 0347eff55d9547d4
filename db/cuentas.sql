-- cuentas: the chart of accounts of each company; Clave is the account's key.
CREATE TABLE cuentas (
    Clave int NOT NULL PRIMARY KEY,
    IdEmpresa int NOT NULL,
    CuentaNumero varchar(20) NOT NULL,
    CuentaNombre varchar(100) NULL,
    Imputable char(1) NULL
)
GO
