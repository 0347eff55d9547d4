CREATE PROCEDURE sp_catarticulosDelete
    @IdCatalogo varchar(20),
    @IDARTICULO varchar(50)
AS
    DELETE FROM catarticulos WHERE IdCatalogo = @IdCatalogo AND IDARTICULO = @IDARTICULO
GO
