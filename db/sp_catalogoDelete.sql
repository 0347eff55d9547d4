CREATE PROCEDURE sp_catalogoDelete
    @idcatalogo varchar(20) = NULL
AS
    DELETE FROM catalogo WHERE idcatalogo = @idcatalogo
GO
