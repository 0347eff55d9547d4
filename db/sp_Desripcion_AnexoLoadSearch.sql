CREATE PROCEDURE sp_Desripcion_AnexoLoadSearch
    @IdDescripcion int = NULL, @IdCatalogo varchar(20) = NULL, @IdArticulo varchar(50) = NULL, @Descripcion_Anexo varchar(max) = NULL
AS
    -- As LoadDynamically, with the text filters matching anywhere in the value.
    SELECT IdDescripcion, IdCatalogo, IdArticulo, Descripcion_Anexo FROM Desripcion_Anexo
    WHERE (@IdDescripcion IS NULL OR IdDescripcion = @IdDescripcion)
      AND (@IdCatalogo IS NULL OR IdCatalogo LIKE '%' + @IdCatalogo + '%')
      AND (@IdArticulo IS NULL OR IdArticulo LIKE '%' + @IdArticulo + '%')
      AND (@Descripcion_Anexo IS NULL OR Descripcion_Anexo LIKE '%' + @Descripcion_Anexo + '%')
    ORDER BY IdDescripcion
GO
