-- catalogo: the article catalogues.
CREATE TABLE catalogo (
    idcatalogo varchar(20) NOT NULL PRIMARY KEY,
    descripcion varchar(100) NULL,
    sufijoAA varchar(10) NULL
)
GO
