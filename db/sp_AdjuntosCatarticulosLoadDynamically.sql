CREATE PROCEDURE sp_AdjuntosCatarticulosLoadDynamically
    @ID int = NULL, @IdCatalogo varchar(20) = NULL, @IDARTICULO varchar(50) = NULL, @ArchivoNombre varchar(255) = NULL, @Descripcion varchar(255) = NULL, @ArchivoBinario varbinary(max) = NULL
AS
    -- The file itself is left out of lists; sp_AdjuntosCatarticulosLoadByPrimaryKey returns it.
    SELECT ID, IdCatalogo, IDARTICULO, ArchivoNombre, Descripcion FROM AdjuntosCatarticulos
    WHERE (@ID IS NULL OR ID = @ID)
      AND (@IdCatalogo IS NULL OR IdCatalogo = @IdCatalogo)
      AND (@IDARTICULO IS NULL OR IDARTICULO = @IDARTICULO)
      AND (@ArchivoNombre IS NULL OR ArchivoNombre = @ArchivoNombre)
      AND (@Descripcion IS NULL OR Descripcion = @Descripcion)
    ORDER BY ID
GO
