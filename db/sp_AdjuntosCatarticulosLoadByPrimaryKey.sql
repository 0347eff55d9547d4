CREATE PROCEDURE sp_AdjuntosCatarticulosLoadByPrimaryKey
    @ID int
AS
    SELECT ID, IdCatalogo, IDARTICULO, ArchivoNombre, Descripcion, ArchivoBinario FROM AdjuntosCatarticulos WHERE ID = @ID
GO
