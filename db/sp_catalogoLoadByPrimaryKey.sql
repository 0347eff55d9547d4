CREATE PROCEDURE sp_catalogoLoadByPrimaryKey
    @idcatalogo varchar(20) = NULL
AS
    SELECT idcatalogo, descripcion, sufijoAA FROM catalogo WHERE idcatalogo = @idcatalogo
GO
