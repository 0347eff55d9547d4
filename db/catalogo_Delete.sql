-- catalogo_Delete: removes a catalogo row.
CREATE PROCEDURE dbo.catalogo_Delete
    @Idcatalogo varchar(20)
AS
    DELETE FROM [catalogo]
    WHERE [idcatalogo] = @Idcatalogo
GO
