CREATE PROCEDURE sp_Desripcion_AnexoLoadDynamically
    @IdDescripcion int = NULL, @IdCatalogo varchar(20) = NULL, @IdArticulo varchar(50) = NULL, @Descripcion_Anexo varchar(max) = NULL
AS
    SELECT IdDescripcion, IdCatalogo, IdArticulo, Descripcion_Anexo FROM Desripcion_Anexo
    WHERE (@IdDescripcion IS NULL OR IdDescripcion = @IdDescripcion)
      AND (@IdCatalogo IS NULL OR IdCatalogo = @IdCatalogo)
      AND (@IdArticulo IS NULL OR IdArticulo = @IdArticulo)
      AND (@Descripcion_Anexo IS NULL OR Descripcion_Anexo = @Descripcion_Anexo)
    ORDER BY IdDescripcion
GO
