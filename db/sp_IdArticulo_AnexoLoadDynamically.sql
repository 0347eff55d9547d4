CREATE PROCEDURE sp_IdArticulo_AnexoLoadDynamically
    @IdCatalogo varchar(20) = NULL, @IdArticulo varchar(50) = NULL, @IdArticulo_Anexo varchar(50) = NULL
AS
    SELECT IdCatalogo, IdArticulo, IdArticulo_Anexo FROM IdArticulo_Anexo
    WHERE (@IdCatalogo IS NULL OR IdCatalogo = @IdCatalogo)
      AND (@IdArticulo IS NULL OR IdArticulo = @IdArticulo)
      AND (@IdArticulo_Anexo IS NULL OR IdArticulo_Anexo = @IdArticulo_Anexo)
    ORDER BY IdArticulo_Anexo
GO
