-- PAIS: the countries.
CREATE TABLE PAIS (
    id varchar(10) NOT NULL PRIMARY KEY,
    descripcion varchar(100) NULL
)
GO
