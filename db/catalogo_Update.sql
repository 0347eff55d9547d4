-- catalogo_Update: writes a catalogo row, found by its original key.
CREATE PROCEDURE dbo.catalogo_Update
    @Idcatalogo varchar(20),
    @OriginalIdcatalogo varchar(20),
    @Descripcion varchar(100),
    @SufijoAa varchar(10)
AS
    UPDATE [catalogo]
    SET [idcatalogo] = @Idcatalogo,
        [descripcion] = @Descripcion,
        [sufijoAA] = @SufijoAa
    WHERE [idcatalogo] = @OriginalIdcatalogo
GO
