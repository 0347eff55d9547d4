-- informacion: the kinds of extra information an article can carry.
CREATE TABLE informacion (
    id varchar(20) NOT NULL PRIMARY KEY,
    descripcion varchar(100) NULL
)
GO
