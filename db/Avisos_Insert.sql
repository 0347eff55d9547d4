-- Avisos_Insert: adds an Avisos row; @Id returns its new id.
CREATE PROCEDURE dbo.Avisos_Insert
    @Id int OUTPUT,
    @Catalogo varchar(20),
    @Articulo varchar(80),
    @Ncm varchar(15),
    @Paisorigen varchar(5),
    @IdAvisosTextos int
AS
    INSERT INTO [Avisos] ([catalogo], [articulo], [ncm], [paisorigen], [idAvisosTextos])
    VALUES (@Catalogo, @Articulo, @Ncm, @Paisorigen, @IdAvisosTextos)
    SET @Id = SCOPE_IDENTITY()
GO
