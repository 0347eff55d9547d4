-- carpetas: the folders of each company, their agent (agentes), state (0 open, 1 closed) and running totals.
CREATE TABLE carpetas (
    Carpeta varchar(20) NOT NULL PRIMARY KEY,
    IdEmpresa int NOT NULL,
    CuitEmpresa varchar(20) NULL,
    Id_Agente decimal(18, 0) NULL,
    Estado int NOT NULL,
    FacturacionManual bit NULL,
    SoloCarpetas bit NULL,
    t_Anticipos decimal(18, 2) NULL,
    t_Compras decimal(18, 2) NULL,
    t_Rendiciones decimal(18, 2) NULL,
    t_Facturas decimal(18, 2) NULL,
    t_Proformas decimal(18, 2) NULL
)
GO
