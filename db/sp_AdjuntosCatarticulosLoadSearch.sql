CREATE PROCEDURE sp_AdjuntosCatarticulosLoadSearch
    @ID int = NULL, @IdCatalogo varchar(20) = NULL, @IDARTICULO varchar(50) = NULL, @ArchivoNombre varchar(255) = NULL, @Descripcion varchar(255) = NULL, @ArchivoBinario varbinary(max) = NULL
AS
    SELECT ID, IdCatalogo, IDARTICULO, ArchivoNombre, Descripcion FROM AdjuntosCatarticulos
    WHERE (@ID IS NULL OR ID = @ID)
      AND (@IdCatalogo IS NULL OR IdCatalogo LIKE '%' + @IdCatalogo + '%')
      AND (@IDARTICULO IS NULL OR IDARTICULO LIKE '%' + @IDARTICULO + '%')
      AND (@ArchivoNombre IS NULL OR ArchivoNombre LIKE '%' + @ArchivoNombre + '%')
      AND (@Descripcion IS NULL OR Descripcion LIKE '%' + @Descripcion + '%')
    ORDER BY ID
GO
