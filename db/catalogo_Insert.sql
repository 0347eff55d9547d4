-- catalogo_Insert: adds a catalogo row.
CREATE PROCEDURE dbo.catalogo_Insert
    @Idcatalogo varchar(20),
    @Descripcion varchar(100),
    @SufijoAa varchar(10)
AS
    INSERT INTO [catalogo] ([idcatalogo], [descripcion], [sufijoAA])
    VALUES (@Idcatalogo, @Descripcion, @SufijoAa)
GO
