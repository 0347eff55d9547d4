CREATE PROCEDURE sp_AdjuntosCatarticulosInsert
    @ID int OUTPUT, @IdCatalogo varchar(20), @IDARTICULO varchar(50), @ArchivoNombre varchar(255) = NULL, @Descripcion varchar(255) = NULL, @ArchivoBinario varbinary(max) = NULL
AS
    INSERT INTO AdjuntosCatarticulos (IdCatalogo, IDARTICULO, ArchivoNombre, Descripcion, ArchivoBinario)
    VALUES (@IdCatalogo, @IDARTICULO, @ArchivoNombre, @Descripcion, @ArchivoBinario)
    SET @ID = SCOPE_IDENTITY()
    RETURN 0
GO
