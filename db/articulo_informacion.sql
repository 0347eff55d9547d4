-- articulo_informacion: the extra information of an article (values inserted in this column order).
CREATE TABLE articulo_informacion (
    idcatalogo varchar(20) NOT NULL,
    idarticulo varchar(50) NOT NULL,
    id varchar(20) NOT NULL,
    descripcion varchar(100) NULL,
    valor varchar(max) NULL
)
GO
