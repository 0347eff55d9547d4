-- catarticulos_Delete: removes a catarticulos row.
CREATE PROCEDURE dbo.catarticulos_Delete
    @IdCatalogo varchar(20),
    @Idarticulo varchar(50)
AS
    DELETE FROM [catarticulos]
    WHERE [IdCatalogo] = @IdCatalogo AND [IDARTICULO] = @Idarticulo
GO
