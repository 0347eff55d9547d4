-- unidades: units of measure.
CREATE TABLE unidades (
    id int NOT NULL PRIMARY KEY,
    descripcion varchar(100) NULL,
    simple varchar(10) NULL
)
GO
