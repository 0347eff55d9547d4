-- agentes: clients (TipoAgente 2), suppliers (5) and the other agents of the company.
CREATE TABLE agentes (
    Generadorid decimal(18, 0) NOT NULL PRIMARY KEY,
    TipoAgente int NOT NULL,
    Nombre varchar(100) NULL,
    Cuit varchar(20) NULL,
    Direccion varchar(100) NULL,
    Ciudad varchar(50) NULL,
    Provincia varchar(50) NULL,
    Telefonos varchar(50) NULL,
    Otros_Datos varchar(max) NULL
)
GO
