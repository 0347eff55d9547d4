CREATE PROCEDURE sp_getcaratula_basico
    @carpeta varchar(20)
AS
    SELECT interno, clienteNombre, identificador_externo, fobdivisas, vendedorcomprador,
           TieneDescripcionMercaderia, DescripcionMercaderia
    FROM caratula
    WHERE interno = @carpeta
GO
