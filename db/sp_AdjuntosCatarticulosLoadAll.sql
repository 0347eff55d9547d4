CREATE PROCEDURE sp_AdjuntosCatarticulosLoadAll
AS
    SELECT ID, IdCatalogo, IDARTICULO, ArchivoNombre, Descripcion FROM AdjuntosCatarticulos ORDER BY ID
GO
