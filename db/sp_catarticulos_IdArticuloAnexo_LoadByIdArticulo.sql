-- The articles, in any catalogue, whose id or one of whose annex codes is @idArticulo.
CREATE PROCEDURE sp_catarticulos_IdArticuloAnexo_LoadByIdArticulo
    @idArticulo varchar(50)
AS
    SELECT c.* FROM catarticulos c
    WHERE c.IDARTICULO = @idArticulo
       OR EXISTS (SELECT 1 FROM IdArticulo_Anexo a WHERE a.IdCatalogo = c.IdCatalogo AND a.IdArticulo = c.IDARTICULO AND a.IdArticulo_Anexo = @idArticulo)
GO
