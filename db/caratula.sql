-- Caratula: the cover sheet of each folder (interno).
CREATE TABLE caratula (
    interno varchar(20) NOT NULL PRIMARY KEY,
    idsubreg varchar(10) NULL,
    idaduana varchar(10) NULL,
    factura2 varchar(100) NULL,
    factura3 varchar(100) NULL,
    factura7 varchar(100) NULL,
    fechaalta datetime NULL,
    clienteNombre varchar(100) NULL,
    identificador_externo varchar(50) NULL,
    fobdivisas decimal(18, 2) NULL,
    vendedorcomprador varchar(100) NULL,
    TieneDescripcionMercaderia char(1) NULL,
    DescripcionMercaderia varchar(max) NULL,
    MercaderiaImpresionCaratula varchar(max) NULL
)
GO
