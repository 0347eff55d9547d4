CREATE PROCEDURE sp_catarticulosLoadByIdCatalogo
    @IdCatalogo varchar(20)
AS
    SELECT * FROM catarticulos WHERE IdCatalogo = @IdCatalogo ORDER BY IDARTICULO
GO
