-- Avisos_GetById: the Avisos row of an id.
CREATE PROCEDURE dbo.Avisos_GetById
    @Id int
AS
    SELECT [id], [catalogo], [articulo], [ncm], [paisorigen], [idAvisosTextos]
    FROM [Avisos]
    WHERE [id] = @Id
GO
