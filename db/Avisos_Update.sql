-- Avisos_Update: writes an Avisos row.
CREATE PROCEDURE dbo.Avisos_Update
    @Id int,
    @Catalogo varchar(20),
    @Articulo varchar(80),
    @Ncm varchar(15),
    @Paisorigen varchar(5),
    @IdAvisosTextos int
AS
    UPDATE [Avisos]
    SET [catalogo] = @Catalogo,
        [articulo] = @Articulo,
        [ncm] = @Ncm,
        [paisorigen] = @Paisorigen,
        [idAvisosTextos] = @IdAvisosTextos
    WHERE [id] = @Id
GO
