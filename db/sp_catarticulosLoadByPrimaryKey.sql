CREATE PROCEDURE sp_catarticulosLoadByPrimaryKey
    @IdCatalogo varchar(20),
    @IDARTICULO varchar(50)
AS
    SELECT * FROM catarticulos WHERE IdCatalogo = @IdCatalogo AND IDARTICULO = @IDARTICULO
GO
