CREATE PROCEDURE sp_AdjuntosCatarticulosUpdate
    @ID int, @IdCatalogo varchar(20) = NULL, @IDARTICULO varchar(50) = NULL, @ArchivoNombre varchar(255) = NULL, @Descripcion varchar(255) = NULL, @ArchivoBinario varbinary(max) = NULL
AS
    UPDATE AdjuntosCatarticulos SET IdCatalogo = @IdCatalogo, IDARTICULO = @IDARTICULO, ArchivoNombre = @ArchivoNombre,
        Descripcion = @Descripcion, ArchivoBinario = @ArchivoBinario
    WHERE ID = @ID
GO
