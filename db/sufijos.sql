-- sufijos: the value suffixes each tariff position asks for.
CREATE TABLE sufijos (
    posicion varchar(20) NOT NULL,
    SUFIJO varchar(10) NOT NULL,
    DETALLE varchar(255) NULL
)
GO
